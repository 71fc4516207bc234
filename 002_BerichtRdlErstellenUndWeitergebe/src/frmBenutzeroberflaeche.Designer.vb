Partial Class frmBenutzeroberflaeche
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Für Windows Form-Designer erforderlich
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents lblSqlVerbindung As System.Windows.Forms.Label
    Friend WithEvents tbxSqlVerbindung As System.Windows.Forms.TextBox
    Friend WithEvents btnRdlErstellen As System.Windows.Forms.Button
    Friend WithEvents btnWeitergeben As System.Windows.Forms.Button
    Friend WithEvents tbxSqlAnweisung As System.Windows.Forms.TextBox
    Friend WithEvents lblSqlAnweisung As System.Windows.Forms.Label
    Friend WithEvents tbxRdlSpeicherort As System.Windows.Forms.TextBox
    Friend WithEvents lblRdlSpeicherort As System.Windows.Forms.Label
    Friend WithEvents tbxServerSpeicherort As System.Windows.Forms.TextBox
    Friend WithEvents lblServerSpeicherort As System.Windows.Forms.Label
    Friend WithEvents tbxBerichtname As System.Windows.Forms.TextBox
    Friend WithEvents lblBerichtname As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblSqlVerbindung = New System.Windows.Forms.Label
        Me.tbxSqlVerbindung = New System.Windows.Forms.TextBox
        Me.btnRdlErstellen = New System.Windows.Forms.Button
        Me.btnWeitergeben = New System.Windows.Forms.Button
        Me.tbxSqlAnweisung = New System.Windows.Forms.TextBox
        Me.lblSqlAnweisung = New System.Windows.Forms.Label
        Me.tbxRdlSpeicherort = New System.Windows.Forms.TextBox
        Me.lblRdlSpeicherort = New System.Windows.Forms.Label
        Me.tbxServerSpeicherort = New System.Windows.Forms.TextBox
        Me.lblServerSpeicherort = New System.Windows.Forms.Label
        Me.tbxBerichtname = New System.Windows.Forms.TextBox
        Me.lblBerichtname = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblSqlVerbindung
        '
        Me.lblSqlVerbindung.Location = New System.Drawing.Point(8, 8)
        Me.lblSqlVerbindung.Name = "lblSqlVerbindung"
        Me.lblSqlVerbindung.Size = New System.Drawing.Size(704, 23)
        Me.lblSqlVerbindung.TabIndex = 0
        Me.lblSqlVerbindung.Text = "Verbindungszeichenfolge zur Datenquelle:"
        '
        'tbxSqlVerbindung
        '
        Me.tbxSqlVerbindung.Location = New System.Drawing.Point(8, 24)
        Me.tbxSqlVerbindung.Name = "tbxSqlVerbindung"
        Me.tbxSqlVerbindung.Size = New System.Drawing.Size(704, 20)
        Me.tbxSqlVerbindung.TabIndex = 1
        Me.tbxSqlVerbindung.Text = "workstation id=localhost;integrated security=SSPI;initial catalog=AdventureWorks2" & _
        "000;"
        '
        'btnRdlErstellen
        '
        Me.btnRdlErstellen.Location = New System.Drawing.Point(472, 248)
        Me.btnRdlErstellen.Name = "btnRdlErstellen"
        Me.btnRdlErstellen.Size = New System.Drawing.Size(104, 24)
        Me.btnRdlErstellen.TabIndex = 2
        Me.btnRdlErstellen.Text = "RDL erstellen"
        '
        'btnWeitergeben
        '
        Me.btnWeitergeben.Location = New System.Drawing.Point(592, 248)
        Me.btnWeitergeben.Name = "btnWeitergeben"
        Me.btnWeitergeben.Size = New System.Drawing.Size(120, 24)
        Me.btnWeitergeben.TabIndex = 3
        Me.btnWeitergeben.Text = "Bericht weitergeben"
        '
        'tbxSqlAnweisung
        '
        Me.tbxSqlAnweisung.Location = New System.Drawing.Point(8, 72)
        Me.tbxSqlAnweisung.Name = "tbxSqlAnweisung"
        Me.tbxSqlAnweisung.Size = New System.Drawing.Size(704, 20)
        Me.tbxSqlAnweisung.TabIndex = 5
        Me.tbxSqlAnweisung.Text = "SELECT * FROM contact"
        '
        'lblSqlAnweisung
        '
        Me.lblSqlAnweisung.Location = New System.Drawing.Point(8, 56)
        Me.lblSqlAnweisung.Name = "lblSqlAnweisung"
        Me.lblSqlAnweisung.Size = New System.Drawing.Size(704, 23)
        Me.lblSqlAnweisung.TabIndex = 4
        Me.lblSqlAnweisung.Text = "SQL-Anweisung zur Abfrage der Daten, für die die Berichtsdefinition generiert wer" & _
        "den soll:"
        '
        'tbxRdlSpeicherort
        '
        Me.tbxRdlSpeicherort.Location = New System.Drawing.Point(8, 120)
        Me.tbxRdlSpeicherort.Name = "tbxRdlSpeicherort"
        Me.tbxRdlSpeicherort.Size = New System.Drawing.Size(704, 20)
        Me.tbxRdlSpeicherort.TabIndex = 7
        Me.tbxRdlSpeicherort.Text = "C:\rdltest\RdlTestReport.rdl"
        '
        'lblRdlSpeicherort
        '
        Me.lblRdlSpeicherort.Location = New System.Drawing.Point(8, 104)
        Me.lblRdlSpeicherort.Name = "lblRdlSpeicherort"
        Me.lblRdlSpeicherort.Size = New System.Drawing.Size(704, 23)
        Me.lblRdlSpeicherort.TabIndex = 6
        Me.lblRdlSpeicherort.Text = "Speicherort für die Berichtsdefinition im lokalenDateisystem:"
        '
        'tbxServerSpeicherort
        '
        Me.tbxServerSpeicherort.Location = New System.Drawing.Point(8, 168)
        Me.tbxServerSpeicherort.Name = "tbxServerSpeicherort"
        Me.tbxServerSpeicherort.Size = New System.Drawing.Size(704, 20)
        Me.tbxServerSpeicherort.TabIndex = 9
        Me.tbxServerSpeicherort.Text = "/SampleReports"
        '
        'lblServerSpeicherort
        '
        Me.lblServerSpeicherort.Location = New System.Drawing.Point(8, 152)
        Me.lblServerSpeicherort.Name = "lblServerSpeicherort"
        Me.lblServerSpeicherort.Size = New System.Drawing.Size(704, 23)
        Me.lblServerSpeicherort.TabIndex = 8
        Me.lblServerSpeicherort.Text = "Speicherort für die Berichtsdefinition im Berichtsserver:"
        '
        'tbxBerichtname
        '
        Me.tbxBerichtname.Location = New System.Drawing.Point(8, 216)
        Me.tbxBerichtname.Name = "tbxBerichtname"
        Me.tbxBerichtname.Size = New System.Drawing.Size(704, 20)
        Me.tbxBerichtname.TabIndex = 11
        Me.tbxBerichtname.Text = "RdlBericht"
        '
        'lblBerichtname
        '
        Me.lblBerichtname.Location = New System.Drawing.Point(8, 200)
        Me.lblBerichtname.Name = "lblBerichtname"
        Me.lblBerichtname.Size = New System.Drawing.Size(704, 23)
        Me.lblBerichtname.TabIndex = 10
        Me.lblBerichtname.Text = "Berichtsname, wie er am Berichtsserver erscheinen soll:"
        '
        'frmBenutzeroberflaeche
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(728, 277)
        Me.Controls.Add(Me.tbxBerichtname)
        Me.Controls.Add(Me.lblBerichtname)
        Me.Controls.Add(Me.tbxServerSpeicherort)
        Me.Controls.Add(Me.lblServerSpeicherort)
        Me.Controls.Add(Me.tbxRdlSpeicherort)
        Me.Controls.Add(Me.lblRdlSpeicherort)
        Me.Controls.Add(Me.tbxSqlAnweisung)
        Me.Controls.Add(Me.lblSqlAnweisung)
        Me.Controls.Add(Me.btnWeitergeben)
        Me.Controls.Add(Me.btnRdlErstellen)
        Me.Controls.Add(Me.tbxSqlVerbindung)
        Me.Controls.Add(Me.lblSqlVerbindung)
        Me.Name = "frmBenutzeroberflaeche"
        Me.Text = "Tabellen-Berichtsdefinitions-Generator"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
