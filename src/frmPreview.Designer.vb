Partial Class frmPreview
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

    Friend WithEvents pcbPreview As System.Windows.Forms.PictureBox
    Friend WithEvents imgLstToolbar As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tblPreview As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Private folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPreview))
        Me.pcbPreview = New System.Windows.Forms.PictureBox
        Me.imgLstToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.tblPreview = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'pcbPreview
        '
        Me.pcbPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbPreview.Location = New System.Drawing.Point(0, 46)
        Me.pcbPreview.Name = "pcbPreview"
        Me.pcbPreview.Size = New System.Drawing.Size(602, 320)
        Me.pcbPreview.TabIndex = 0
        Me.pcbPreview.TabStop = False
        '
        'imgLstToolbar
        '
        Me.imgLstToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgLstToolbar.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgLstToolbar.ImageStream = CType(resources.GetObject("imgLstToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'tblPreview
        '
        Me.tblPreview.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tblPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tblPreview.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4})
        Me.tblPreview.ButtonSize = New System.Drawing.Size(32, 32)
        Me.tblPreview.DropDownArrows = True
        Me.tblPreview.ImageList = Me.imgLstToolbar
        Me.tblPreview.Location = New System.Drawing.Point(0, 0)
        Me.tblPreview.Name = "tblPreview"
        Me.tblPreview.ShowToolTips = True
        Me.tblPreview.Size = New System.Drawing.Size(734, 45)
        Me.tblPreview.TabIndex = 1
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.ToolTipText = "Inapoi"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.ToolTipText = "Inainte"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.ToolTipText = "Tipareste"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.ToolTipText = "Salveaza diagrama"
        '
        'folderBrowserDialog1
        '
        Me.folderBrowserDialog1.Description = "Alegeti un director unde sa fie exportate diagramele"
        '
        'frmPreview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(734, 381)
        Me.Controls.Add(Me.tblPreview)
        Me.Controls.Add(Me.pcbPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Previzualizare"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
