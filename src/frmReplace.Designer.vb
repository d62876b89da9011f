Partial Class frmReplace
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboPaleta As System.Windows.Forms.ComboBox
    Friend WithEvents lvwCulori As System.Windows.Forms.ListView
    Friend WithEvents Coloana1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCuloare As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCuloareVeche As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cboPaleta = New System.Windows.Forms.ComboBox
        Me.lvwCulori = New System.Windows.Forms.ListView
        Me.Coloana1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.lblCuloare = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCuloareVeche = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Culoare veche"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(520, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Culoare noua"
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(8, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 376)
        Me.Panel1.TabIndex = 15
        '
        'cboPaleta
        '
        Me.cboPaleta.Location = New System.Drawing.Point(216, 8)
        Me.cboPaleta.Name = "cboPaleta"
        Me.cboPaleta.Size = New System.Drawing.Size(112, 21)
        Me.cboPaleta.TabIndex = 16
        '
        'lvwCulori
        '
        Me.lvwCulori.CheckBoxes = True
        Me.lvwCulori.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Coloana1, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwCulori.GridLines = True
        Me.lvwCulori.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCulori.Location = New System.Drawing.Point(144, 32)
        Me.lvwCulori.MultiSelect = False
        Me.lvwCulori.Name = "lvwCulori"
        Me.lvwCulori.Size = New System.Drawing.Size(368, 368)
        Me.lvwCulori.TabIndex = 17
        Me.lvwCulori.View = System.Windows.Forms.View.Details
        '
        'Coloana1
        '
        Me.Coloana1.Text = "Culoare"
        Me.Coloana1.Width = 91
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Cod Furnizor"
        Me.ColumnHeader1.Width = 73
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Rosu"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Verde"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Albastru"
        '
        'lblCuloare
        '
        Me.lblCuloare.Location = New System.Drawing.Point(528, 176)
        Me.lblCuloare.Name = "lblCuloare"
        Me.lblCuloare.Size = New System.Drawing.Size(104, 104)
        Me.lblCuloare.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(152, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Paleta"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(528, 320)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 24)
        Me.btnOK.TabIndex = 23
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(528, 360)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 24
        Me.btnCancel.Text = "Renunta"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(520, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Culoare veche"
        '
        'lblCuloareVeche
        '
        Me.lblCuloareVeche.Location = New System.Drawing.Point(528, 40)
        Me.lblCuloareVeche.Name = "lblCuloareVeche"
        Me.lblCuloareVeche.Size = New System.Drawing.Size(104, 104)
        Me.lblCuloareVeche.TabIndex = 25
        '
        'frmReplace
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(642, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblCuloareVeche)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCuloare)
        Me.Controls.Add(Me.lvwCulori)
        Me.Controls.Add(Me.cboPaleta)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmReplace"
        Me.Text = "Inlocuire culoare"
        Me.ResumeLayout(False)

    End Sub

End Class
