#!/usr/bin/env bash
# Builds all four parts and runs all tests: the library's with dotnet test; the Windows Forms
# parts' under Mono on an Xvfb display, with the stand-ins of stubs/ running.
set -euo pipefail
cd "$(dirname "$0")"
dotnet test 001_XmlLesenAssembly/tests
dotnet build 001_XmlLesenAssembly/Beispiel
dotnet build stubs
dotnet build tests

dotnet stubs/bin/Debug/net10.0/Stubs.dll &
stubs=$!
trap 'kill $stubs' EXIT
for i in $(seq 60); do (echo > /dev/tcp/127.0.0.1/1433) 2>/dev/null && (echo > /dev/tcp/127.0.0.1/80) 2>/dev/null && break; sleep 1; done

cd tests/bin/Debug/net48
http_proxy=http://127.0.0.1:80 xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" Tests.dll -parallel none
