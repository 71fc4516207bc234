Imports BerichtRdlErstellenUndWeitergeben
Imports <xmlns="http://schemas.microsoft.com/sqlserver/reporting/2003/10/reportdefinition">
Imports <xmlns:rd="http://schemas.microsoft.com/SQLServer/reporting/reportdesigner">

Public Class BerichtRdlErstellenUndWeitergebenTests

    Public Const Verbindung As String = "Data Source=localhost;User ID=sa;Password=geheim;Initial Catalog=AdventureWorks2000"

    ''' <summary>Shows the form with these text box values, clicks the button and keeps the dialogs' texts.</summary>
    Public Shared Function Klicke(knopf As String, ParamArray werte() As String) As List(Of String)
        ' The Dialogantwort must exist before the click so its timer can answer the dialogs the
        ' click opens; with no answer given, it closes each one.
        Using dialoge As New Dialogantwort()
            Return Klicke(dialoge, knopf, werte)
        End Using
    End Function

    ''' <summary>
    ''' The entries of werte come in pairs of a control name and its text, so their count must be
    ''' even, or werte(i + 1) runs past the end.
    ''' </summary>
    Private Shared Function Klicke(dialoge As Dialogantwort, knopf As String, werte() As String) As List(Of String)
        Using form As New frmBenutzeroberflaeche()
            form.Show()
            For i = 0 To werte.Length - 1 Step 2
                form.Controls(werte(i)).Text = werte(i + 1)
            Next
            CType(form.Controls(knopf), Button).PerformClick()
            ' The click runs synchronously, and the modal dialogs it opens keep the message loop
            ' turning, so the timer has recorded their texts by the time PerformClick returns.
            Return dialoge.Texte
        End Using
    End Function

    <Fact>
    Public Sub RdlErstellen_schreibt_eine_Tabelle_aus_den_Spalten_ohne_rowguid()
        Dim datei = Path.GetTempFileName()
        Dim anweisung = "SELECT * FROM contact WHERE ContactID < 3"
        ' Exactly one dialog text is expected, and it names the written file.
        Assert.Equal({"Datei " & datei & " geschrieben."}, Klicke("btnRdlErstellen", "tbxSqlVerbindung", Verbindung, "tbxSqlAnweisung", anweisung, "tbxRdlSpeicherort", datei))

        Dim rdl = XDocument.Load(datei)
        Dim spalten = {"ContactID", "Title", "FirstName", "LastName", "EmailPromotion"}
        ' The header values must match these columns exactly and in order, so any further column
        ' of contact fails the test.
        Assert.Equal(spalten, rdl...<Header>...<Value>.Select(Function(wert) wert.Value))
        Dim namen = rdl...<Textbox>.Select(Function(textbox) textbox.@Name).ToList()
        ' With one header and one detail text box per column, 5 columns need 10 text boxes, and
        ' all their names must differ.
        Assert.Equal(2 * spalten.Length, namen.Distinct().Count())
        Assert.Equal(spalten.Length, rdl...<TableColumn>.Count())
        Assert.Equal(spalten, rdl...<Field>.Select(Function(feld) feld.@Name))
        Assert.Equal("System.Int32", rdl...<Field>.First().<rd:TypeName>.Value)
        Assert.Equal("System.String", rdl...<Field>(1).<rd:TypeName>.Value)
        Assert.Equal(anweisung, rdl...<CommandText>.Value)
    End Sub

    <Fact>
    Public Sub RdlErstellen_ein_zweites_Mal_nimmt_nur_die_Spalten_der_neuen_Anweisung()
        Dim datei = Path.GetTempFileName()
        ' Both clicks use one form, so the second RDL must replace the fields of the first rather
        ' than add to them.
        Using dialoge As New Dialogantwort(), form As New frmBenutzeroberflaeche()
            form.Show()
            form.Controls("tbxSqlVerbindung").Text = Verbindung
            form.Controls("tbxRdlSpeicherort").Text = datei
            CType(form.Controls("btnRdlErstellen"), Button).PerformClick()
            form.Controls("tbxSqlAnweisung").Text = "SELECT Title FROM contact"
            CType(form.Controls("btnRdlErstellen"), Button).PerformClick()
        End Using
        Assert.Equal({"Title"}, XDocument.Load(datei)...<Field>.Select(Function(feld) feld.@Name))
    End Sub

    <Fact>
    Public Sub RdlErstellen_zeigt_den_Fehler_des_Servers()
        Dim texte = Klicke("btnRdlErstellen", "tbxSqlVerbindung", Verbindung, "tbxSqlAnweisung", "SELECT * FROM gibtsnicht")
        Assert.Contains("no such table: gibtsnicht", texte.Single())
    End Sub

    <Fact>
    Public Sub Weitergeben_in_einen_fehlenden_Ordner_zeigt_das_Detail_des_Fehlers()
        Dim datei = Path.GetTempFileName()
        Dim texte = Klicke("btnWeitergeben", "tbxRdlSpeicherort", datei, "tbxServerSpeicherort", "/GibtsNicht")
        Assert.StartsWith("Bericht konnte nicht weitergegeben werden: ", texte.Single())
        Assert.Contains("rsItemNotFound", texte.Single())
    End Sub

End Class
