using System;
using XmlLesenAssembly;

// Prints the commission rate read from C:\Provision.xml (in the current directory on Linux).
Console.WriteLine(XmlLesen.ProvisionAusXmlLesen());
