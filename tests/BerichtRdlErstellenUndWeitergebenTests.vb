Imports BerichtRdlErstellenUndWeitergeben
Imports <xmlns="http://schemas.microsoft.com/sqlserver/reporting/2003/10/reportdefinition">
Imports <xmlns:rd="http://schemas.microsoft.com/SQLServer/reporting/reportdesigner">

Public Class BerichtRdlErstellenUndWeitergebenTests

    Public Const Verbindung As String = "Data Source=localhost;User ID=sa;Password=geheim;Initial Catalog=AdventureWorks2000"

    ''' <summary>Shows the form with these text box values, clicks the button and keeps the dialogs' texts.</summary>
    Public Shared Function Klicke(knopf As String, ParamArray werte() As String) As List(Of String)
        Using dialoge As New Dialogantwort()
            Return Klicke(dialoge, knopf, werte)
        End Using
    End Function

    Private Shared Function Klicke(dialoge As Dialogantwort, knopf As String, werte() As String) As List(Of String)
        Using form As New frmBenutzeroberflaeche()
            form.Show()
            For i = 0 To werte.Length - 1 Step 2
                form.Controls(werte(i)).Text = werte(i + 1)
            Next
            CType(form.Controls(knopf), Button).PerformClick()
            Return dialoge.Texte
        End Using
    End Function

    <Fact>
    Public Sub RdlErstellen_schreibt_eine_Tabelle_aus_den_Spalten_ohne_rowguid()
        Dim datei = Path.GetTempFileName()
        Assert.Equal({"Datei " & datei & " geschrieben."}, Klicke("btnRdlErstellen", "tbxSqlVerbindung", Verbindung, "tbxRdlSpeicherort", datei))

        Dim rdl = XDocument.Load(datei)
        Dim spalten = {"ContactID", "Title", "FirstName", "LastName", "EmailPromotion"}
        Assert.Equal(spalten, rdl...<Header>...<Value>.Select(Function(wert) wert.Value))
        Dim namen = rdl...<Textbox>.Select(Function(textbox) textbox.@Name).ToList()
        Assert.Equal(2 * spalten.Length, namen.Distinct().Count())
        Assert.Equal(spalten.Length, rdl...<TableColumn>.Count())
        Assert.Equal(spalten, rdl...<Field>.Select(Function(feld) feld.@Name))
        Assert.Equal("System.Int32", rdl...<Field>.First().<rd:TypeName>.Value)
        Assert.Equal("System.String", rdl...<Field>(1).<rd:TypeName>.Value)
    End Sub

    <Fact>
    Public Sub RdlErstellen_zeigt_den_Fehler_des_Servers()
        ' After the message the click goes on without data; only the message is checked here.
        Using dialoge As New Dialogantwort()
            Record.Exception(Function() Klicke(dialoge, "btnRdlErstellen", {"tbxSqlVerbindung", Verbindung, "tbxSqlAnweisung", "SELECT * FROM gibtsnicht"}))
            Assert.Contains("no such table: gibtsnicht", dialoge.Texte.First())
        End Using
    End Sub

    <Fact>
    Public Sub Weitergeben_in_einen_fehlenden_Ordner_zeigt_das_Detail_des_Fehlers()
        Dim datei = Path.GetTempFileName()
        Dim texte = Klicke("btnWeitergeben", "tbxRdlSpeicherort", datei, "tbxServerSpeicherort", "/GibtsNicht")
        Assert.StartsWith("Bericht konnte nicht weitergegeben werden: ", texte.Single())
        Assert.Contains("rsItemNotFound", texte.Single())
    End Sub

End Class
