' Renders a report, named in one text box, in Excel format through a report server web service and
' saves the returned bytes to the path given in another text box. All the work happens
' synchronously in the button's click handler.
Imports BerichtRendern.MeinBerichtsserver
Imports System.IO
Imports System.Net

Public Class frmBerichtAlsExcelRendern

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmBerichtAlsExcelRendern())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnRender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRender.Click
        Cursor.Current = Cursors.WaitCursor

        Dim rs As ReportingService = New ReportingService()
        ' DefaultCredentials sends the Windows identity of the logged-on user to the report
        ' server.
        rs.Credentials = CredentialCache.DefaultCredentials

        ' Render arguments
        Dim result() As Byte
        Dim reportPath As String = Me.txtBerichtsName.Text
        Dim format As String = "EXCEL"
        Dim historyID As String = Nothing
        Dim devInfo As String = ""
        ' Passing Nothing sends no parameter values or data source credentials.
        Dim parameters As ParameterValue() = Nothing ' No parameters.
        Dim credentials() As DataSourceCredentials = Nothing
        Dim showHideToggle As String = ""
        Dim encoding As String = ""
        Dim mimeType As String = ""
        Dim parametersUsed As ParameterValue() = Nothing
        Dim warnings() As Warning = Nothing
        Dim streamIDs() As String = Nothing
        Dim fs As FileStream

        'Render the report.
        result = rs.Render(reportPath, format, historyID, devInfo, parameters, credentials, showHideToggle, encoding, mimeType, parametersUsed, warnings, streamIDs)

        ' Store the rendered report.
        fs = File.Create(Me.txtAusgabedateiname.Text)
        Try
            fs.Write(result, 0, result.Length)
        Finally
            fs.Close()
        End Try

        Cursor.Current = Cursors.Default
    End Sub
End Class
