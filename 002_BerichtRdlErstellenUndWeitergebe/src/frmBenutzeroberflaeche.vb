''' <summary>
''' Turns the result of a user-entered SQL statement into a Reporting Services report definition
''' (RDL) and publishes it to a report server. To create the definition, getData runs the statement
''' into the shared _ds DataSet, the XML is then built in _sRdl from the columns of its first table,
''' and writeFile saves it to the path in tbxRdlSpeicherort. Publishing reads that same file back as
''' bytes and sends it with CreateReport, so a definition must already exist at that path. Failures
''' in the query, the file read and the server call are shown in message boxes.
''' </summary>
Public Class frmBenutzeroberflaeche

#Region " Variablen "

    Private _sRdl As String
    Private _ds As New DataSet
    ''' <summary>
    ''' Both the DataSource element and the query's DataSourceName read this field, so the two
    ''' references in the RDL always match.
    ''' </summary>
    Private _sDataSourceName As String = "meineDatenquelle"
    ''' <summary>
    ''' Reused across runs; getData replaces its SelectCommand each time.
    ''' </summary>
    Private _sqlDataAdapter As New SqlClient.SqlDataAdapter

#End Region

    ''' <summary>
    ''' Windows Forms requires a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmBenutzeroberflaeche())
    End Sub

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub btnRdlErstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRdlErstellen.Click

        generiereBerichtsdefinition()

    End Sub

    Private Sub generiereBerichtsdefinition()

        Dim column As DataColumn
        ' Starts at 0 on each call and is not reset between the header and detail loops, so every
        ' textbox name in the table is unique.
        Dim counter As Int16

        'Cursor auf Wartezustand setzen
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Datenquelle abfragen und Ergebnisse in DataSet einlesen
        getData()

        'Ohne Ergebnis keine Berichtsdefinition
        If _ds.Tables.Count = 0 Then
            ' Restores the cursor before leaving early, because the normal reset at the end is
            ' skipped.
            Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'XML-Zeichenfolge in XML formatiertem Text aufbauen
        _sRdl = "<?xml version=""1.0"" encoding=""utf-8""?>" & _
                "<Report xmlns=""http://schemas.microsoft.com/sqlserver/reporting/2003/10/reportdefinition"" " & _
                "xmlns:rd=""http://schemas.microsoft.com/SQLServer/reporting/reportdesigner"" >" & _
                "<DataSources>" & _
                "<DataSource Name=""" & _sDataSourceName & """>" & _
                "<ConnectionProperties>" & _
                "<DataProvider>SQL</DataProvider>" & _
                "<ConnectString>" & System.Security.SecurityElement.Escape(tbxSqlVerbindung.Text) & "</ConnectString>" & _
                "<IntegratedSecurity>true</IntegratedSecurity>" & _
                "</ConnectionProperties>" & _
                "</DataSource>" & _
                "</DataSources>"

        _sRdl &= "<Body>" & _
                "<ReportItems>" & _
                "<Table Name=""table1"">" & _
                "<Style />"

        _sRdl &= "<Header>" & _
                 "<TableRows>" & _
                 "<TableRow>" & _
                 "<Height>0.48552cm</Height>" & _
                 "<TableCells>" & _
                 vbLf
        'Rowguid-Spalte ausschließen
        For Each column In _ds.Tables(0).Columns
            If column.ColumnName <> "rowguid" Then
                _sRdl &= "<TableCell>" & _
                        "<ReportItems>" & _
                         "<Textbox Name=""textbox" & counter.ToString & """>" & _
                         "<Style>" & _
                         "<FontWeight>900</FontWeight>" & _
                         "<BorderStyle>" & _
                         "<Default>Solid</Default>" & _
                         "</BorderStyle>" & _
                         "</Style>" & _
                         "<Value>" & column.ColumnName & "</Value>" & _
                         "</Textbox>" & _
                         "</ReportItems>" & _
                         "</TableCell>" & _
                         vbLf
            End If
            ' Incremented outside the If, so a skipped rowguid column still uses up a number. For
            ' example, columns a, rowguid, b give header names textbox0 and textbox2, and detail
            ' names textbox3 and textbox5.
            counter += 1
        Next
        _sRdl &= "</TableCells>" & _
                 "</TableRow>" & _
                 "</TableRows>" & _
                 "</Header>"

        _sRdl &= "<Details>" & _
                 "<TableRows>" & _
                 "<TableRow>" & _
                 "<Height>0.48552cm</Height>" & _
                 "<TableCells>"
        'Rowguid-Spalte ausschließen
        For Each column In _ds.Tables(0).Columns
            If column.ColumnName <> "rowguid" Then
                _sRdl &= "<TableCell>" & _
                         "<ReportItems>" & _
                         "<Textbox Name=""textbox" & counter.ToString & """>" & _
                         "<Style>" & _
                         "<BorderStyle>" & _
                         "<Default>Solid</Default>" & _
                         "</BorderStyle>" & _
                         "</Style>" & _
                         "<Value>=Fields!" & column.ColumnName & ".Value</Value>" & _
                         "</Textbox>" & _
                         "</ReportItems>" & _
                         "</TableCell>" & vbLf
            End If
            counter += 1
        Next
        _sRdl &= "</TableCells>" & _
                 "</TableRow>" & _
                 "</TableRows>" & _
                 "</Details>"

        _sRdl &= "<TableColumns>" & vbLf
        'Rowguid-Spalte ausschließen
        For Each column In _ds.Tables(0).Columns
            If column.ColumnName <> "rowguid" Then
                ' Each kept column gets one fixed 4 cm width. Three columns make a 12 cm table
                ' inside the 16 cm report width.
                _sRdl &= "<TableColumn>" & _
                         "<Width>4.00cm</Width>" & _
                         "</TableColumn>" & vbLf
            End If
        Next
        _sRdl &= "</TableColumns>" & _
                 "</Table>" & _
                 "</ReportItems>" & _
                 "<Style />" & _
                 "<Height>1cm</Height>" & _
                 "</Body>" & _
                 "<Width>16cm</Width>"

        _sRdl &= "<DataSets>" & _
                 "<DataSet Name=""DataSet1"">" & _
                 "<Fields>" & vbLf
        'Rowguid-Spalte ausschließen
        For Each column In _ds.Tables(0).Columns
            If column.ColumnName <> "rowguid" Then
                _sRdl &= "<Field Name=""" & column.ColumnName & """>" & _
                         "<DataField>" & column.ColumnName & "</DataField>" & _
                         "<rd:TypeName>" & column.DataType.ToString & "</rd:TypeName>" & _
                         "</Field>" & vbLf
            End If
        Next
        _sRdl &= "</Fields>"
        _sRdl &= "<Query>" & _
                 "<DataSourceName>" & _sDataSourceName & "</DataSourceName>" & _
                 "<CommandText>" & System.Security.SecurityElement.Escape(tbxSqlAnweisung.Text) & "</CommandText>" & _
                 "</Query>" & _
                 "</DataSet>" & _
                 "</DataSets>" & _
                 "<rd:SnapToGrid>true</rd:SnapToGrid>" & _
                 "</Report>"

        'Berichtsdefinition als Datei speichern
        writeFile()

        'Cursor wieder auf Standardanzeige setzen
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub getData()

        Dim sqlConnection1 As New SqlClient.SqlConnection
        Dim sqlCommand1 As New SqlClient.SqlCommand

        Try
            sqlCommand1.CommandText = tbxSqlAnweisung.Text
            sqlConnection1.ConnectionString = tbxSqlVerbindung.Text
            sqlCommand1.Connection = sqlConnection1
            _sqlDataAdapter.SelectCommand = sqlCommand1
            ' Fill opens the connection itself and closes it again afterwards. The DataSet is
            ' emptied first, so it holds only this statement's columns, or no table if it fails.
            _ds.Reset()
            ' Only Tables(0) is used afterwards, so a batch returning several result sets
            ' contributes only its first.
            _sqlDataAdapter.Fill(_ds)
        Catch err As Exception
            MessageBox.Show(err.Message)
        End Try

    End Sub

    Private Sub writeFile()

        ' A StreamWriter built from a path creates or overwrites the file and writes UTF-8 by
        ' default, which matches the encoding declared in the XML header.
        Dim writer1 As New System.IO.StreamWriter(tbxRdlSpeicherort.Text)

        'String in Datei speichern
        writer1.Write(_sRdl)

        'Datei schließen
        writer1.Close()
        MessageBox.Show("Datei " & tbxRdlSpeicherort.Text & " geschrieben.")

    End Sub

    Private Sub btnWeitergeben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeitergeben.Click

        'Cursor auf Wartezustand setzen
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim rs As New Berichtsserver.ReportingService()
        ' Authenticates with the Windows logon of the user running the program.
        rs.Credentials = System.Net.CredentialCache.DefaultCredentials

        Dim rdl As Byte() = Nothing
        Dim warnings As Berichtsserver.Warning() = Nothing
        Dim sReportname As String = tbxBerichtname.Text

        Try

            'Berichtsdefinition in Bytearray einlesen
            Dim stream As System.IO.FileStream = System.IO.File.OpenRead(tbxRdlSpeicherort.Text)
            ' The array is sized to the whole file. Length is a Long, so it is converted to
            ' Integer for the bounds.
            rdl = New Byte(CInt(stream.Length) - 1) {}
            stream.Read(rdl, 0, CType(stream.Length, Integer))
            stream.Close()
        Catch e1 As System.IO.IOException
            MessageBox.Show(e1.Message)
            Windows.Forms.Cursor.Current = Cursors.Default
            ' Without the bytes of a definition there is nothing to publish, so the server is not
            ' called.
            Exit Sub
        End Try

        Try
            'Bericht veröffentlichen
            warnings = rs.CreateReport(sReportname, tbxServerSpeicherort.Text, True, rdl, Nothing)
            MessageBox.Show("Bericht wurde erfolgreich weitergegeben.")
        Catch err As System.Web.Services.Protocols.SoapException
            ' For server-side failures, Detail.InnerXml carries the error details sent by the
            ' report server, which are more specific than the exception message.
            MessageBox.Show("Bericht konnte nicht weitergegeben werden: " & err.Detail.InnerXml)
            'Cursor wieder auf Standardanzeige setzen
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try

        'Cursor wieder auf Standardanzeige setzen
        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
End Class
