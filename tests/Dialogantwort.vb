Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that a click opens (MessageBox, InputBox): a Windows Forms Timer,
''' started before the click, keeps each dialog's text, types the answer into its text box and
''' presses OK, or closes the dialog when there is no answer.
''' </summary>
Friend Class Dialogantwort
    Implements IDisposable

    Public ReadOnly Texte As New List(Of String)
    Private ReadOnly _antwort As String
    Private WithEvents _timer As New Timer With {.Interval = 100}

    Public Sub New(Optional antwort As String = Nothing)
        _antwort = antwort
        _timer.Start()
    End Sub

    Private Sub _timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each dialog As Form In New ArrayList(Application.OpenForms)
            If Not dialog.Modal OrElse Not dialog.Visible Then Continue For
            ' Mono's MessageBox draws its text itself and keeps it in this field.
            Dim meldung = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texte.Add(If(meldung Is Nothing, dialog.Text, CStr(meldung.GetValue(dialog))))
            Dim eingabe = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
            If _antwort IsNot Nothing AndAlso eingabe IsNot Nothing Then
                eingabe.Text = _antwort
                dialog.Controls.OfType(Of Button)().First(Function(knopf) knopf.Text = "OK").PerformClick()
            Else
                dialog.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
