' Starts the stand-ins for the servers that can't be had here: SQL Server (SqlServer.vb) on
' 127.0.0.1:1433, and on one HTTP listener on port 80 the report server (Berichtsserver.vb) and the
' currency web service (Waehrungsrechner.vb). Requests that come through an HTTP proxy carry an
' absolute URI, so the path is taken from the request's Url.
Imports System.IO
Imports System.Net
Imports <xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">

Module Programm

    Sub Main()
        SqlServer.Starte(Path.Combine(AppContext.BaseDirectory, "AdventureWorks2000.sql"))
        Berichtsserver.Katalog = If(Environment.GetEnvironmentVariable("BERICHTSSERVER_KATALOG"), Path.Combine(Path.GetTempPath(), "Berichtskatalog"))
        Directory.CreateDirectory(Path.Combine(Berichtsserver.Katalog, "SampleReports"))
        Waehrungsrechner.Kurs = Val(If(Environment.GetEnvironmentVariable("WAEHRUNGSRECHNER_KURS"), "1.5"))

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://+:80/")
        listener.Start()
        Console.WriteLine("Platzhalter bereit: SQL Server auf 127.0.0.1:1433, Berichtsserver und Waehrungsrechner auf Port 80")
        Do
            Dim kontext = listener.GetContext()
            Task.Run(Sub() Beantworte(kontext))
        Loop
    End Sub

    Private Sub Beantworte(kontext As HttpListenerContext)
        Using antwort = kontext.Response
            Dim aufruf = XDocument.Load(kontext.Request.InputStream).Root.<soap:Body>.Elements().First()
            Dim ergebnis As XElement
            Select Case kontext.Request.Url.AbsolutePath.ToLowerInvariant()
                Case "/reportserver/reportservice.asmx"
                    ergebnis = Berichtsserver.Beantworte(aufruf)
                Case "/waehrungsrechnerwebdienst/waehrungsrechner.asmx"
                    ergebnis = Waehrungsrechner.Beantworte(aufruf)
                Case Else
                    antwort.StatusCode = 404
                    Return
            End Select
            If ergebnis.Name = GetXmlNamespace(soap) + "Fault" Then antwort.StatusCode = 500
            antwort.ContentType = "text/xml; charset=utf-8"
            Dim umschlag = <soap:Envelope xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns:xsd="http://www.w3.org/2001/XMLSchema">
                               <soap:Body><%= ergebnis %></soap:Body>
                           </soap:Envelope>
            umschlag.Save(antwort.OutputStream)
        End Using
    End Sub

End Module
