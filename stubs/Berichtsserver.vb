' Stand-in for the report server's web service ReportService.asmx. CreateReport stores a report
' definition as the file Parent/Report in the catalog folder Katalog (setting
' BERICHTSSERVER_KATALOG); Render renders nothing and returns the stored report's bytes.
Imports System.IO
Imports <xmlns:rs="http://schemas.microsoft.com/sqlserver/2003/12/reporting/reportingservices">
Imports <xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">

Module Berichtsserver

    Public Katalog As String

    Public Function Beantworte(aufruf As XElement) As XElement
        Select Case aufruf.Name.LocalName
            Case "CreateReport"
                Dim ordner = Pfad(aufruf.<rs:Parent>.Value)
                If Not Directory.Exists(ordner) Then Return Fehler("rsItemNotFound", "The item '" & aufruf.<rs:Parent>.Value & "' cannot be found.")
                Dim datei = Path.Combine(ordner, aufruf.<rs:Report>.Value)
                If File.Exists(datei) AndAlso Not CBool(aufruf.<rs:Overwrite>.Value) Then Return Fehler("rsItemAlreadyExists", "The item '" & aufruf.<rs:Report>.Value & "' already exists.")
                File.WriteAllBytes(datei, Convert.FromBase64String(aufruf.<rs:Definition>.Value))
                Return <rs:CreateReportResponse/>
            Case Else ' Render
                Dim datei = Pfad(aufruf.<rs:Report>.Value)
                If Not File.Exists(datei) Then Return Fehler("rsItemNotFound", "The item '" & aufruf.<rs:Report>.Value & "' cannot be found.")
                Return <rs:RenderResponse>
                           <rs:Result><%= Convert.ToBase64String(File.ReadAllBytes(datei)) %></rs:Result>
                           <rs:MimeType>application/vnd.ms-excel</rs:MimeType>
                       </rs:RenderResponse>
        End Select
    End Function

    ' A catalog path such as /SampleReports/Company Sales, as a path below the catalog folder.
    Private Function Pfad(katalogpfad As String) As String
        Return Path.Combine(Katalog, katalogpfad.TrimStart("/"c))
    End Function

    Private Function Fehler(code As String, meldung As String) As XElement
        Return <soap:Fault>
                   <faultcode>soap:Client</faultcode>
                   <faultstring><%= meldung %></faultstring>
                   <detail>
                       <rs:ErrorCode><%= code %></rs:ErrorCode>
                       <rs:Message><%= meldung %></rs:Message>
                   </detail>
               </soap:Fault>
    End Function

End Module
