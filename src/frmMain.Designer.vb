Partial Class frmMain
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
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents tbMain As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuImageZoom200 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents menuImageZoom25 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageView As Atalasoft.Imaging.WinControls.WorkspaceViewer
    Friend WithEvents menuImageZoom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageZoom50 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageZoom100 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageZoom1000 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImageZoom500 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents tbEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReduceColors As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReplaceColors As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSimboluri As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMouline As System.Windows.Forms.MenuItem
    Friend WithEvents imgLstToolBar As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuGoblen As System.Windows.Forms.MenuItem
    Friend WithEvents imgLstSimboluri As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTest As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPaleta As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuContrast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaleta As System.Windows.Forms.MenuItem
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuPrintColor As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents StatusBarProgress As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarNumarCulori As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stbMainStatus As System.Windows.Forms.StatusBar
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuPrintColor = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuUndo = New System.Windows.Forms.MenuItem
        Me.mnuRedo = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.mnuResize = New System.Windows.Forms.MenuItem
        Me.mnuReduceColors = New System.Windows.Forms.MenuItem
        Me.mnuReplaceColors = New System.Windows.Forms.MenuItem
        Me.mnuContrast = New System.Windows.Forms.MenuItem
        Me.menuImageZoom = New System.Windows.Forms.MenuItem
        Me.menuImageZoom25 = New System.Windows.Forms.MenuItem
        Me.menuImageZoom50 = New System.Windows.Forms.MenuItem
        Me.menuImageZoom100 = New System.Windows.Forms.MenuItem
        Me.menuImageZoom200 = New System.Windows.Forms.MenuItem
        Me.menuImageZoom500 = New System.Windows.Forms.MenuItem
        Me.menuImageZoom1000 = New System.Windows.Forms.MenuItem
        Me.mnuGoblen = New System.Windows.Forms.MenuItem
        Me.mnuSimboluri = New System.Windows.Forms.MenuItem
        Me.mnuMouline = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuPaleta = New System.Windows.Forms.MenuItem
        Me.mnuTest = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.mnuRegister = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.tbMain = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.tbEdit = New System.Windows.Forms.ToolBarButton
        Me.imgLstToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageView = New Atalasoft.Imaging.WinControls.WorkspaceViewer
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.stbMainStatus = New System.Windows.Forms.StatusBar
        Me.StatusBarInfo = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarNumarCulori = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPaleta = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarProgress = New System.Windows.Forms.StatusBarPanel
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.imgLstSimboluri = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.StatusBarInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarNumarCulori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPaleta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuGoblen, Me.MenuItem16})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpen, Me.mnuSave, Me.mnuSettings, Me.mnuPrint, Me.mnuPrintColor, Me.mnuExit})
        Me.mnuFile.Text = "Fisier"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 0
        Me.mnuOpen.Text = "Deschidere"
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Index = 1
        Me.mnuSave.Text = "Salvare"
        '
        'mnuSettings
        '
        Me.mnuSettings.Index = 2
        Me.mnuSettings.Text = "Optiuni"
        '
        'mnuPrint
        '
        Me.mnuPrint.Enabled = False
        Me.mnuPrint.Index = 3
        Me.mnuPrint.Text = "Tiparire"
        '
        'mnuPrintColor
        '
        Me.mnuPrintColor.Enabled = False
        Me.mnuPrintColor.Index = 4
        Me.mnuPrintColor.Text = "Tiparire color"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 5
        Me.mnuExit.Text = "Iesire"
        '
        'mnuEdit
        '
        Me.mnuEdit.Enabled = False
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUndo, Me.mnuRedo, Me.MenuItem15, Me.mnuResize, Me.mnuReduceColors, Me.mnuReplaceColors, Me.mnuContrast, Me.menuImageZoom})
        Me.mnuEdit.Text = "Editare"
        '
        'mnuUndo
        '
        Me.mnuUndo.Index = 0
        Me.mnuUndo.Text = "Undo"
        '
        'mnuRedo
        '
        Me.mnuRedo.Index = 1
        Me.mnuRedo.Text = "Redo"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "-"
        '
        'mnuResize
        '
        Me.mnuResize.Index = 3
        Me.mnuResize.Text = "Redimensionare"
        '
        'mnuReduceColors
        '
        Me.mnuReduceColors.Index = 4
        Me.mnuReduceColors.Text = "Reducere Culori"
        '
        'mnuReplaceColors
        '
        Me.mnuReplaceColors.Index = 5
        Me.mnuReplaceColors.Text = "Inlocuire Culoare"
        '
        'mnuContrast
        '
        Me.mnuContrast.Index = 6
        Me.mnuContrast.Text = "Contrast si Luminozitate"
        '
        'menuImageZoom
        '
        Me.menuImageZoom.Index = 7
        Me.menuImageZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuImageZoom25, Me.menuImageZoom50, Me.menuImageZoom100, Me.menuImageZoom200, Me.menuImageZoom500, Me.menuImageZoom1000})
        Me.menuImageZoom.Text = "Zoom"
        '
        'menuImageZoom25
        '
        Me.menuImageZoom25.Index = 0
        Me.menuImageZoom25.Text = "25%"
        '
        'menuImageZoom50
        '
        Me.menuImageZoom50.Index = 1
        Me.menuImageZoom50.Text = "50%"
        '
        'menuImageZoom100
        '
        Me.menuImageZoom100.Index = 2
        Me.menuImageZoom100.Text = "100%"
        '
        'menuImageZoom200
        '
        Me.menuImageZoom200.Index = 3
        Me.menuImageZoom200.Text = "200%"
        '
        'menuImageZoom500
        '
        Me.menuImageZoom500.Index = 4
        Me.menuImageZoom500.Text = "500%"
        '
        'menuImageZoom1000
        '
        Me.menuImageZoom1000.Index = 5
        Me.menuImageZoom1000.Text = "1000%"
        '
        'mnuGoblen
        '
        Me.mnuGoblen.Enabled = False
        Me.mnuGoblen.Index = 2
        Me.mnuGoblen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSimboluri, Me.mnuMouline, Me.MenuItem1, Me.mnuPaleta, Me.mnuTest, Me.MenuItem8})
        Me.mnuGoblen.Text = "Goblen"
        '
        'mnuSimboluri
        '
        Me.mnuSimboluri.Index = 0
        Me.mnuSimboluri.Text = "Rearanjare simboluri"
        '
        'mnuMouline
        '
        Me.mnuMouline.Index = 1
        Me.mnuMouline.Text = "Cautare mouline"
        Me.mnuMouline.Visible = False
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem4, Me.MenuItem3, Me.MenuItem6})
        Me.MenuItem1.Text = "Aplicare paleta culori"
        Me.MenuItem1.Visible = False
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Anchor"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "Coates"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "DMC"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "Madeira"
        '
        'mnuPaleta
        '
        Me.mnuPaleta.Index = 3
        Me.mnuPaleta.Text = "Paleta Culori"
        '
        'mnuTest
        '
        Me.mnuTest.Index = 4
        Me.mnuTest.Text = "test"
        Me.mnuTest.Visible = False
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "test2"
        Me.MenuItem8.Visible = False
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 3
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.mnuRegister, Me.MenuItem20})
        Me.MenuItem16.Text = "Ajutor"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "Ajutor"
        '
        'mnuRegister
        '
        Me.mnuRegister.Index = 1
        Me.mnuRegister.Text = "Inregistrare"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 2
        Me.MenuItem20.Text = "Despre"
        '
        'tbMain
        '
        Me.tbMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton6, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton7, Me.tbEdit})
        Me.tbMain.ButtonSize = New System.Drawing.Size(32, 32)
        Me.tbMain.DropDownArrows = True
        Me.tbMain.ImageList = Me.imgLstToolBar
        Me.tbMain.Location = New System.Drawing.Point(0, 0)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.ShowToolTips = True
        Me.tbMain.Size = New System.Drawing.Size(680, 44)
        Me.tbMain.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.ToolTipText = "Deschidere"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.ToolTipText = "Salvare"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.ToolTipText = "Tiparire"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 5
        Me.ToolBarButton6.ToolTipText = "Optiuni"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.ToolTipText = "Anulare ultima actiune"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 4
        Me.ToolBarButton5.ToolTipText = "Refacere ultima actiune"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        '
        'tbEdit
        '
        Me.tbEdit.ImageIndex = 7
        '
        'imgLstToolBar
        '
        Me.imgLstToolBar.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgLstToolBar.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgLstToolBar.ImageStream = CType(resources.GetObject("imgLstToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLstToolBar.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageView
        '
        Me.ImageView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageView.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.Always
        Me.ImageView.Asynchronous = True
        Me.ImageView.Centered = True
        Me.ImageView.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageView.DisplayProfile = Nothing
        Me.ImageView.Location = New System.Drawing.Point(0, 48)
        Me.ImageView.Magnifier.BackColor = System.Drawing.Color.White
        Me.ImageView.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.ImageView.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.ImageView.Name = "ImageView"
        Me.ImageView.OutputProfile = Nothing
        Me.ImageView.ScrollPosition = New System.Drawing.Point(339, 132)
        Me.ImageView.ScrollSize = New System.Drawing.Size(0, 0)
        Me.ImageView.Selection = Nothing
        Me.ImageView.Size = New System.Drawing.Size(679, 264)
        Me.ImageView.TabIndex = 1
        Me.ImageView.Text = "WorkspaceViewer1"
        Me.ImageView.UndoLevels = 10
        Me.ImageView.ZoomRectangle = Nothing
        '
        'stbMainStatus
        '
        Me.stbMainStatus.Location = New System.Drawing.Point(0, 318)
        Me.stbMainStatus.Name = "stbMainStatus"
        Me.stbMainStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarInfo, Me.StatusBarNumarCulori, Me.StatusBarPaleta, Me.StatusBarProgress})
        Me.stbMainStatus.ShowPanels = True
        Me.stbMainStatus.Size = New System.Drawing.Size(680, 21)
        Me.stbMainStatus.SizingGrip = False
        Me.stbMainStatus.TabIndex = 2
        '
        'StatusBarInfo
        '
        Me.StatusBarInfo.MinWidth = 120
        Me.StatusBarInfo.Width = 120
        '
        'StatusBarNumarCulori
        '
        Me.StatusBarNumarCulori.Text = "NumarCulori"
        Me.StatusBarNumarCulori.Width = 120
        '
        'StatusBarPaleta
        '
        Me.StatusBarPaleta.Text = "Paleta: Nici una"
        '
        'StatusBarProgress
        '
        Me.StatusBarProgress.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarProgress.Text = "StatusBarProgress"
        Me.StatusBarProgress.Width = 340
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(344, 320)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(332, 19)
        Me.ProgressBar.TabIndex = 3
        '
        'imgLstSimboluri
        '
        Me.imgLstSimboluri.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstSimboluri.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 339)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.stbMainStatus)
        Me.Controls.Add(Me.ImageView)
        Me.Controls.Add(Me.tbMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Goblen Designer 2.2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.StatusBarInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarNumarCulori, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPaleta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
