Imports System.Web.Services.Protocols
Imports BerichtRendern

Public Class BerichtRendernTests

    Private Shared Sub Rendere(bericht As String, ausgabe As String)
        Using form As New frmBerichtAlsExcelRendern()
            form.Show()
            form.Controls("txtBerichtsName").Text = bericht
            form.Controls("txtAusgabedateiname").Text = ausgabe
            CType(form.Controls("btnRender"), Button).PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub Weitergegebener_Bericht_wird_in_die_Datei_gerendert()
        Dim rdl = Path.GetTempFileName()
        File.WriteAllText(rdl, "<Report>Weitergeben und Rendern</Report>")
        Assert.Equal({"Bericht wurde erfolgreich weitergegeben."}, BerichtRdlErstellenUndWeitergebenTests.Klicke("btnWeitergeben", "tbxRdlSpeicherort", rdl, "tbxBerichtname", "Rendertest"))

        Dim ausgabe = Path.GetTempFileName()
        Rendere("/SampleReports/Rendertest", ausgabe)
        Assert.Equal(File.ReadAllBytes(rdl), File.ReadAllBytes(ausgabe))
    End Sub

    <Fact>
    Public Sub Unbekannter_Bericht_endet_in_SoapException()
        Assert.Throws(Of SoapException)(Sub() Rendere("/SampleReports/GibtsNicht", Path.GetTempFileName()))
    End Sub

End Class
