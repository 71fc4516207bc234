Partial Class frmBerichtAlsExcelRendern
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnRender As System.Windows.Forms.Button
    Friend WithEvents lblBerichtsname As System.Windows.Forms.Label
    Friend WithEvents txtBerichtsName As System.Windows.Forms.TextBox
    Friend WithEvents txtAusgabedateiname As System.Windows.Forms.TextBox
    Friend WithEvents lblAusgabedateiname As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnRender = New System.Windows.Forms.Button()
        Me.lblBerichtsname = New System.Windows.Forms.Label()
        Me.txtBerichtsName = New System.Windows.Forms.TextBox()
        Me.txtAusgabedateiname = New System.Windows.Forms.TextBox()
        Me.lblAusgabedateiname = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnRender
        '
        Me.btnRender.Location = New System.Drawing.Point(128, 72)
        Me.btnRender.Name = "btnRender"
        Me.btnRender.Size = New System.Drawing.Size(184, 23)
        Me.btnRender.TabIndex = 0
        Me.btnRender.Text = "Bericht rendern"
        '
        'lblBerichtsname
        '
        Me.lblBerichtsname.Location = New System.Drawing.Point(8, 16)
        Me.lblBerichtsname.Name = "lblBerichtsname"
        Me.lblBerichtsname.Size = New System.Drawing.Size(136, 16)
        Me.lblBerichtsname.TabIndex = 1
        Me.lblBerichtsname.Text = "Berichtsname (mit Pfad):"
        '
        'txtBerichtsName
        '
        Me.txtBerichtsName.Location = New System.Drawing.Point(128, 8)
        Me.txtBerichtsName.Name = "txtBerichtsName"
        Me.txtBerichtsName.Size = New System.Drawing.Size(184, 20)
        Me.txtBerichtsName.TabIndex = 2
        Me.txtBerichtsName.Text = "/SampleReports/Company Sales"
        '
        'txtAusgabedateiname
        '
        Me.txtAusgabedateiname.Location = New System.Drawing.Point(128, 40)
        Me.txtAusgabedateiname.Name = "txtAusgabedateiname"
        Me.txtAusgabedateiname.Size = New System.Drawing.Size(184, 20)
        Me.txtAusgabedateiname.TabIndex = 4
        Me.txtAusgabedateiname.Text = "C:\Company Sales.xls"
        '
        'lblAusgabedateiname
        '
        Me.lblAusgabedateiname.Location = New System.Drawing.Point(8, 48)
        Me.lblAusgabedateiname.Name = "lblAusgabedateiname"
        Me.lblAusgabedateiname.Size = New System.Drawing.Size(136, 16)
        Me.lblAusgabedateiname.TabIndex = 3
        Me.lblAusgabedateiname.Text = "Ausgabedateiname:"
        '
        'frmBerichtAlsExcelRendern
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 101)
        Me.Controls.Add(Me.txtAusgabedateiname)
        Me.Controls.Add(Me.lblAusgabedateiname)
        Me.Controls.Add(Me.txtBerichtsName)
        Me.Controls.Add(Me.lblBerichtsname)
        Me.Controls.Add(Me.btnRender)
        Me.Name = "frmBerichtAlsExcelRendern"
        Me.Text = "Bericht rendern"
        Me.ResumeLayout(False)

    End Sub

End Class
