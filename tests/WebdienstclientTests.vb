Imports Webdienstclient

Public Class WebdienstclientTests

    ' The exchange rate the currency stand-in starts with.
    Private Const Kurs As Double = 1.5

    Private Shared Function Klicke(dialoge As Dialogantwort) As List(Of String)
        Using form As New Form1()
            form.Show()
            CType(form.Controls("Button1"), Button).PerformClick()
            Return dialoge.Texte
        End Using
    End Function

    <Fact>
    Public Sub Betrag_wird_in_Altair_Dollar_umgerechnet()
        Dim euro = 12.5
        Using dialoge As New Dialogantwort(euro.ToString())
            Assert.EndsWith(" entsprechen " & (euro * Kurs).ToString("0.00") & " Altair-Dollar", Klicke(dialoge).Last())
        End Using
    End Sub

    <Fact>
    Public Sub Text_ohne_Zahl_wird_gemeldet_und_Abbrechen_endet_still()
        Using dialoge As New Dialogantwort("zwölf")
            Assert.Contains("zwölf", Klicke(dialoge).Last())
        End Using
        ' With no answer, the input box is closed, and only its own text may be recorded.
        Using dialoge As New Dialogantwort()
            Assert.Single(Klicke(dialoge))
        End Using
    End Sub

End Class
