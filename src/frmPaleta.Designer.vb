Partial Public Class frmPaleta

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    Friend WithEvents cboPaleta As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Coloana1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwCulori As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCuloare As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPaletaNoua As System.Windows.Forms.Button
    Friend WithEvents btnStergePaleta As System.Windows.Forms.Button
    Friend WithEvents btnCuloareNoua As System.Windows.Forms.Button
    Friend WithEvents btnModificaCuloarea As System.Windows.Forms.Button
    Friend WithEvents btnStergeCuloare As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPaleta))
        Me.cboPaleta = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lvwCulori = New System.Windows.Forms.ListView()
        Me.Coloana1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.lblCuloare = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPaletaNoua = New System.Windows.Forms.Button()
        Me.btnStergePaleta = New System.Windows.Forms.Button()
        Me.btnCuloareNoua = New System.Windows.Forms.Button()
        Me.btnModificaCuloarea = New System.Windows.Forms.Button()
        Me.btnStergeCuloare = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cboPaleta
        '
        Me.cboPaleta.Location = New System.Drawing.Point(48, 8)
        Me.cboPaleta.Name = "cboPaleta"
        Me.cboPaleta.Size = New System.Drawing.Size(188, 21)
        Me.cboPaleta.TabIndex = 0
        Me.cboPaleta.Text = "cboPaleta"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(372, 148)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(112, 24)
        Me.cmdOK.TabIndex = 10
        Me.cmdOK.Text = "Aplica Paleta"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(372, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(112, 24)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Renunta"
        '
        'lvwCulori
        '
        Me.lvwCulori.CheckBoxes = True
        Me.lvwCulori.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Coloana1, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwCulori.GridLines = True
        Me.lvwCulori.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCulori.Location = New System.Drawing.Point(4, 36)
        Me.lvwCulori.MultiSelect = False
        Me.lvwCulori.Name = "lvwCulori"
        Me.lvwCulori.Size = New System.Drawing.Size(364, 376)
        Me.lvwCulori.TabIndex = 13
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
        Me.lblCuloare.Location = New System.Drawing.Point(376, 36)
        Me.lblCuloare.Name = "lblCuloare"
        Me.lblCuloare.Size = New System.Drawing.Size(104, 104)
        Me.lblCuloare.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(372, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Culoare"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Paleta"
        '
        'btnPaletaNoua
        '
        Me.btnPaletaNoua.Location = New System.Drawing.Point(372, 232)
        Me.btnPaletaNoua.Name = "btnPaletaNoua"
        Me.btnPaletaNoua.Size = New System.Drawing.Size(112, 24)
        Me.btnPaletaNoua.TabIndex = 17
        Me.btnPaletaNoua.Text = "Paleta noua"
        '
        'btnStergePaleta
        '
        Me.btnStergePaleta.Enabled = False
        Me.btnStergePaleta.Location = New System.Drawing.Point(372, 264)
        Me.btnStergePaleta.Name = "btnStergePaleta"
        Me.btnStergePaleta.Size = New System.Drawing.Size(112, 24)
        Me.btnStergePaleta.TabIndex = 18
        Me.btnStergePaleta.Text = "Sterge paleta"
        '
        'btnCuloareNoua
        '
        Me.btnCuloareNoua.Location = New System.Drawing.Point(372, 316)
        Me.btnCuloareNoua.Name = "btnCuloareNoua"
        Me.btnCuloareNoua.Size = New System.Drawing.Size(112, 24)
        Me.btnCuloareNoua.TabIndex = 19
        Me.btnCuloareNoua.Text = "Culoare noua"
        '
        'btnModificaCuloarea
        '
        Me.btnModificaCuloarea.Location = New System.Drawing.Point(372, 348)
        Me.btnModificaCuloarea.Name = "btnModificaCuloarea"
        Me.btnModificaCuloarea.Size = New System.Drawing.Size(112, 24)
        Me.btnModificaCuloarea.TabIndex = 20
        Me.btnModificaCuloarea.Text = "Modificare Culoare"
        '
        'btnStergeCuloare
        '
        Me.btnStergeCuloare.Location = New System.Drawing.Point(372, 380)
        Me.btnStergeCuloare.Name = "btnStergeCuloare"
        Me.btnStergeCuloare.Size = New System.Drawing.Size(112, 24)
        Me.btnStergeCuloare.TabIndex = 21
        Me.btnStergeCuloare.Text = "Sterge Culoare"
        '
        'frmPaleta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(488, 417)
        Me.Controls.Add(Me.btnStergeCuloare)
        Me.Controls.Add(Me.btnModificaCuloarea)
        Me.Controls.Add(Me.btnCuloareNoua)
        Me.Controls.Add(Me.btnStergePaleta)
        Me.Controls.Add(Me.btnPaletaNoua)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCuloare)
        Me.Controls.Add(Me.lvwCulori)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboPaleta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaleta"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Paleta culori"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
