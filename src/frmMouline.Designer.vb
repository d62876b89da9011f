Partial Class frmMouline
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtRed As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtGreen As System.Windows.Forms.TextBox
    Friend WithEvents txtBlue As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCauta As System.Windows.Forms.Button
    Friend WithEvents grpMouline As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAnchor As System.Windows.Forms.Panel
    Friend WithEvents lblAnchor As System.Windows.Forms.Label
    Friend WithEvents pnlControl As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMadeira As System.Windows.Forms.Label
    Friend WithEvents lblDMC As System.Windows.Forms.Label
    Friend WithEvents lblCoates As System.Windows.Forms.Label
    Friend WithEvents pnlMadeira As System.Windows.Forms.Panel
    Friend WithEvents pnlDMC As System.Windows.Forms.Panel
    Friend WithEvents pnlCoates As System.Windows.Forms.Panel
    Friend WithEvents cboTipCautare As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlControl = New System.Windows.Forms.Panel()
        Me.txtRed = New System.Windows.Forms.TextBox()
        Me.txtGreen = New System.Windows.Forms.TextBox()
        Me.txtBlue = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdCauta = New System.Windows.Forms.Button()
        Me.grpMouline = New System.Windows.Forms.GroupBox()
        Me.pnlMadeira = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMadeira = New System.Windows.Forms.Label()
        Me.lblDMC = New System.Windows.Forms.Label()
        Me.lblCoates = New System.Windows.Forms.Label()
        Me.lblAnchor = New System.Windows.Forms.Label()
        Me.pnlDMC = New System.Windows.Forms.Panel()
        Me.pnlCoates = New System.Windows.Forms.Panel()
        Me.pnlAnchor = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cboTipCautare = New System.Windows.Forms.ComboBox()
        Me.grpMouline.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControl
        '
        Me.pnlControl.BackColor = System.Drawing.Color.White
        Me.pnlControl.Location = New System.Drawing.Point(8, 24)
        Me.pnlControl.Name = "pnlControl"
        Me.pnlControl.Size = New System.Drawing.Size(64, 56)
        Me.pnlControl.TabIndex = 0
        '
        'txtRed
        '
        Me.txtRed.Location = New System.Drawing.Point(96, 16)
        Me.txtRed.Name = "txtRed"
        Me.txtRed.Size = New System.Drawing.Size(48, 20)
        Me.txtRed.TabIndex = 1
        Me.txtRed.Text = "0"
        '
        'txtGreen
        '
        Me.txtGreen.Location = New System.Drawing.Point(96, 40)
        Me.txtGreen.Name = "txtGreen"
        Me.txtGreen.Size = New System.Drawing.Size(48, 20)
        Me.txtGreen.TabIndex = 2
        Me.txtGreen.Text = "0"
        '
        'txtBlue
        '
        Me.txtBlue.Location = New System.Drawing.Point(96, 64)
        Me.txtBlue.Name = "txtBlue"
        Me.txtBlue.Size = New System.Drawing.Size(48, 20)
        Me.txtBlue.TabIndex = 3
        Me.txtBlue.Text = "0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(152, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Rosu (Red)"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(152, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Verde (Green)"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(152, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Albastru (Blue)"
        '
        'cmdCauta
        '
        Me.cmdCauta.Location = New System.Drawing.Point(248, 48)
        Me.cmdCauta.Name = "cmdCauta"
        Me.cmdCauta.Size = New System.Drawing.Size(80, 24)
        Me.cmdCauta.TabIndex = 7
        Me.cmdCauta.Text = "Cauta"
        '
        'grpMouline
        '
        Me.grpMouline.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlMadeira, Me.Label9, Me.Label8, Me.Label5, Me.lblMadeira, Me.lblDMC, Me.lblCoates, Me.lblAnchor, Me.pnlDMC, Me.pnlCoates, Me.pnlAnchor, Me.LinkLabel1})
        Me.grpMouline.Location = New System.Drawing.Point(8, 112)
        Me.grpMouline.Name = "grpMouline"
        Me.grpMouline.Size = New System.Drawing.Size(360, 144)
        Me.grpMouline.TabIndex = 12
        Me.grpMouline.TabStop = False
        Me.grpMouline.Text = "Mouline"
        '
        'pnlMadeira
        '
        Me.pnlMadeira.BackColor = System.Drawing.Color.White
        Me.pnlMadeira.Location = New System.Drawing.Point(56, 112)
        Me.pnlMadeira.Name = "pnlMadeira"
        Me.pnlMadeira.Size = New System.Drawing.Size(56, 24)
        Me.pnlMadeira.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Madeira"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "DMC"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Coates"
        '
        'lblMadeira
        '
        Me.lblMadeira.Location = New System.Drawing.Point(120, 112)
        Me.lblMadeira.Name = "lblMadeira"
        Me.lblMadeira.Size = New System.Drawing.Size(232, 16)
        Me.lblMadeira.TabIndex = 19
        '
        'lblDMC
        '
        Me.lblDMC.Location = New System.Drawing.Point(120, 80)
        Me.lblDMC.Name = "lblDMC"
        Me.lblDMC.Size = New System.Drawing.Size(232, 16)
        Me.lblDMC.TabIndex = 18
        '
        'lblCoates
        '
        Me.lblCoates.Location = New System.Drawing.Point(120, 48)
        Me.lblCoates.Name = "lblCoates"
        Me.lblCoates.Size = New System.Drawing.Size(232, 16)
        Me.lblCoates.TabIndex = 17
        '
        'lblAnchor
        '
        Me.lblAnchor.Location = New System.Drawing.Point(120, 16)
        Me.lblAnchor.Name = "lblAnchor"
        Me.lblAnchor.Size = New System.Drawing.Size(232, 16)
        Me.lblAnchor.TabIndex = 16
        '
        'pnlDMC
        '
        Me.pnlDMC.BackColor = System.Drawing.Color.White
        Me.pnlDMC.Location = New System.Drawing.Point(56, 80)
        Me.pnlDMC.Name = "pnlDMC"
        Me.pnlDMC.Size = New System.Drawing.Size(56, 24)
        Me.pnlDMC.TabIndex = 14
        '
        'pnlCoates
        '
        Me.pnlCoates.BackColor = System.Drawing.Color.White
        Me.pnlCoates.Location = New System.Drawing.Point(56, 48)
        Me.pnlCoates.Name = "pnlCoates"
        Me.pnlCoates.Size = New System.Drawing.Size(56, 24)
        Me.pnlCoates.TabIndex = 13
        '
        'pnlAnchor
        '
        Me.pnlAnchor.BackColor = System.Drawing.Color.White
        Me.pnlAnchor.Location = New System.Drawing.Point(56, 16)
        Me.pnlAnchor.Name = "pnlAnchor"
        Me.pnlAnchor.Size = New System.Drawing.Size(56, 24)
        Me.pnlAnchor.TabIndex = 12
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(8, 20)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(44, 16)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Anchor"
        '
        'cboTipCautare
        '
        Me.cboTipCautare.Items.AddRange(New Object() {"Varianta 1", "Varianta 2"})
        Me.cboTipCautare.Location = New System.Drawing.Point(96, 88)
        Me.cboTipCautare.Name = "cboTipCautare"
        Me.cboTipCautare.Size = New System.Drawing.Size(152, 21)
        Me.cboTipCautare.TabIndex = 13
        '
        'frmMouline
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(376, 261)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboTipCautare, Me.grpMouline, Me.cmdCauta, Me.Label3, Me.Label2, Me.Label1, Me.txtBlue, Me.txtGreen, Me.txtRed, Me.pnlControl})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMouline"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mouline - echivalenta culori"
        Me.grpMouline.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
