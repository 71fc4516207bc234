Imports System.Windows.Forms

Public Class Form1

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie alle Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    <STAThread()> _
    Public Overloads Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button1.Click

        Dim eingabe As String
        Dim waehrung As Double
        Dim euro As Double

        Dim meinRechner As _
           Webdienstclient.WaehrungsrechnerWebdienst.Waehrungsrechner

        meinRechner = _
           New Webdienstclient.WaehrungsrechnerWebdienst.Waehrungsrechner

        eingabe = InputBox("Geben Sie Ihren Betrag in Euro an:", _
                           "Waehrungsrechner", "")

        ' Cancelling the box returns an empty string, which ends the click. Other text is converted
        ' with the current culture; text that is no number is refused with the conversion's message.
        If eingabe = "" Then Exit Sub
        Try
            euro = eingabe
        Catch err As InvalidCastException
            MessageBox.Show(err.Message, "Waehrungsrechner")
            Exit Sub
        End Try

        ' This call is synchronous, so the UI thread waits until the service answers or times out.
        waehrung = CDbl(meinRechner.konvertiereWaehrung(euro))

        MessageBox.Show(euro.ToString("C") & " entsprechen " & _
                         waehrung.ToString("0.00") & _
                        " Altair-Dollar", "Ergebnis Ihrer Währungsumrechnung")

    End Sub
End Class
