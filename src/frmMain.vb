' Main window of an editor that turns a loaded picture into printable pattern charts. An opened
' image is reduced to at most 255 indexed colours. Each palette entry can then be snapped to a
' chosen named palette, given a symbol bitmap and counted. The print paths must run in a fixed
' order: the two page-count functions set NPO, NSO, NPV, NSV and TipPagina; ImageToArray fills
' Matrice and the per-colour counts; then a generator draws JPEG pages into the temp folder for
' the preview dialog. The form-level arrays colors and DenumireCuloare are filled by Analiza and
' read by the symbol dialog and the generators, so Analiza must run after any change to the image.
Imports System.IO
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.ColorManagement
Imports Atalasoft.Imaging.WinControls
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Partial Public Class frmMain

    ''' <summary>
    ''' Colours picked in the palette dialog, each with a name, a code and red, green and blue
    ''' bytes. When it is empty, Analiza names each colour by its own RGB values, and
    ''' ReplacePaletteColor leaves entries unchanged.
    ''' </summary>
    Public myPaleta As New Paleta
    Private _currentPage As Integer = 0

    Dim NrPaginaLegenda As Byte = 0
    ''' <summary>
    ''' Row 0 holds the ARGB of palette entry j. Row 1 holds the symbol number drawn for entry j,
    ''' which Analiza resets to j. Row 2 holds how many pixels use index j, counted by ImageToArray
    ''' and printed in the legend.
    ''' </summary>
    Dim colors(2, 255) As Integer
    ''' <summary>
    ''' Row 0 is the display name and row 1 the code for palette entry j, both filled by Analiza and
    ''' printed on legend lines.
    ''' </summary>
    Dim DenumireCuloare(1, 255) As String
    Dim DeLaX As Int32 = 0
    Dim DeLaY As Int32 = 0
    Dim PozOriz As Byte = 0
    Dim PozVert As Byte = 0
    Dim Marime As Byte = 12
    ''' <summary>
    ''' Added to both the usable page length and the width of one ten-cell block in the page-count
    ''' formulas, so it accounts for the one-pixel gap drawn after every ten cells.
    ''' </summary>
    Dim Spatiu As Byte = 1
    ''' <summary>
    ''' Palette index picked with a right click in edit mode and painted by later left clicks; see
    ''' ImageView_MouseUp.
    ''' </summary>
    Dim PixelIndex As Byte = 0
    ''' <summary>
    ''' Last image-pixel position reported by MouseMovePixel; MouseUp reads or writes the pixel
    ''' here, not at the click point.
    ''' </summary>
    Dim X As Int32
    Dim Y As Int32

    Public Serie As String
    Public Cod As String

    ''' <summary>
    ''' Symbol number (the Tag of the dragged symbol box) carried from PicBox_MouseDown to
    ''' picbox_DragDrop.
    ''' </summary>
    Dim Pozitie As String
    ''' <summary>
    ''' Background bitmap file for chart pages, set as a side effect of NrPaginiOrizontale and
    ''' NrPaginiVerticale; the generators fail to load a page if neither has run.
    ''' </summary>
    Dim TipPagina As String
    ''' <summary>
    ''' Shared by the colour-reduction and settings dialogs; other handlers declare a local frm that
    ''' hides this field.
    ''' </summary>
    Dim frm As Form
    ''' <summary>
    ''' Page margins in pixels, 10 each after Load; they shrink the usable area in the page-count
    ''' formulas and shift every drawn cell and label.
    ''' </summary>
    Public byteStanga As Byte
    Public byteDreapta As Byte
    Public byteSus As Byte
    Public byteJos As Byte
    ''' <summary>
    ''' Palette index of each pixel, addressed as (x, y), resized by ImageToArray before each chart
    ''' generation.
    ''' </summary>
    Dim Matrice(0, 0) As Byte
    Dim currentByte As Int32 = 0
    ''' <summary>
    ''' Form-level loop counter shared by Analiza, the replace-colours handler and the symbol
    ''' dialog; any of them that calls another inside its loop would have the counter moved under
    ''' it.
    ''' </summary>
    Dim j As Int32
    ''' <summary>
    ''' Tested as a Boolean by the page-count functions: nonzero selects the a3 backgrounds and
    ''' sizes, zero the a4 ones. OrientarePagina nonzero selects the landscape variants.
    ''' </summary>
    Public FormatPagina As Byte
    Public OrientarePagina As Byte
    ''' <summary>
    ''' NPO is the number of pages across and NSO the number of ten-column blocks per page. NPV and
    ''' NSV are the same counts down the image.
    ''' </summary>
    Dim NPO As Int32
    Dim NSO As Int32
    Dim NPV As Int32
    Dim NSV As Int32
    ''' <summary>
    ''' Watermark drawn three times on every chart page; Demo sets it to an empty string when the
    ''' stored code matches.
    ''' </summary>
    Dim sDemo As String

    Public Sub New()
        MyBase.New()
        ' Visual styles are enabled before InitializeComponent so the controls created there are
        ' drawn with them.
        Application.EnableVisualStyles()
        Application.DoEvents()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


        OpenDialog.Filter = "All Images|*.jpg;*.gif;*.bmp;*.png;*.psd;*.tif;*.pcx;*.tga;*.wbmp;*.wmf;*.emf;*.ico;*.tla|Joint Photographic Experts Group  <JPG>|*.jpg|Graphics Interchange Format  <GIF>" + _
      "|*.gif|Windows Bitmap  <BMP>|*.bmp|Portable Network Graphics  <PNG>|*.png|Photoshop  <P" + _
      "SD>|*.psd|Tagged Image File  <TIF>|*.tif|ZSoft PaintBrush  <PCX>|*.pcx|Truevision Targ" + _
      "a  <TGA>|*.tga|Wireless Bitmap  <WBMP>|*.wbmp|Windows Meta File  <WMF>|*.wmf|Windows " + _
      "Enhanced Meta File <EMF>|*.emf|All Files|*.*"

        ' Opening accepts many formats, including the .tla type handled specially in Deschide,
        ' while saving offers only BMP, matching Salveaza, which always encodes BMP.
        SaveDialog.Filter = "Windows Bitmap  <BMP>|*.bmp"
    End Sub

    ''' <summary>
    ''' ANSI kernel32 call that Demo uses to read the serial number of the C:\ volume into its ByRef
    ''' UInt32 argument; the two string buffers must be preallocated to the sizes passed.
    ''' </summary>
    Private Declare Ansi Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As UInt32, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    ' Entry point.
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run((New frmMain))
    End Sub

    Private WithEvents _PDoc As PrintDocument

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Deschide()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        End
    End Sub

    Private Sub mnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettings.Click
        Setari()
    End Sub

    ''' <summary>
    ''' Converts progress to a percentage, e.g. Current 50 of Total 200 gives 25. The bar is reset
    ''' to 0 on reaching 100, so it is empty between operations. A zero Total throws and is reported
    ''' by the Catch.
    ''' </summary>
    Private Sub ImageView_Progress(ByVal sender As Object, ByVal e As Atalasoft.Imaging.ProgressEventArgs) Handles ImageView.Progress
        Try
            ProgressBar.Value = e.Current * 100 / e.Total
            If ProgressBar.Value = 100 Then ProgressBar.Value = 0
        Catch ex As Exception
            MsgBox("Error on progress")
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the current image's distinct colour count in the status bar; it does nothing when no
    ''' image is loaded.
    ''' </summary>
    Private Sub UpdateInfo()

        Try

            If Not (Me.ImageView.Image Is Nothing) Then
                Me.StatusBarNumarCulori.Text = "Numar culori = " + CStr(Me.ImageView.Image.CountColors)
            End If
        Catch ex As Exception
            MsgBox("Error on updateinfo")
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ImageView_ProcessCompleted(ByVal sender As Object, ByVal e As Atalasoft.Imaging.ImageEventArgs) Handles ImageView.ProcessCompleted
        UpdateInfo()
    End Sub

    Private Sub ImageView_MouseMovePixel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImageView.MouseMovePixel
        X = e.X
        Y = e.Y
    End Sub


    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Salveaza()
    End Sub

    ''' <summary>
    ''' Offers the current size in pixels and 100 percent, then resamples the whole image to the
    ''' width and height the dialog returns. Nearest neighbour copies source pixels, so no new
    ''' colours are blended in. A cancelled or failed resize still runs Analiza and refreshes the
    ''' status bar.
    ''' </summary>
    Private Sub mnuResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResize.Click


        Try
            Dim frmRedimDlg As New frmRedim
            frmRedimDlg.txtDimensiuneCurenta.Text = CStr(Me.ImageView.Image.Width) + " x " + CStr(Me.ImageView.Image.Height) + " pixeli"
            frmRedimDlg.txtInaltime.Text = CStr(Me.ImageView.Image.Height)
            frmRedimDlg.txtInaltime1.Text = CStr(100)
            frmRedimDlg.txtLatime.Text = CStr(Me.ImageView.Image.Width)
            frmRedimDlg.txtLatime1.Text = CStr(100)

            If frmRedimDlg.ShowDialog(Me) = DialogResult.OK Then
                ' New Size(New Point(w, h)) takes the width from X and the height from Y, so
                ' iLatime is the new width and iInaltime the new height.
                Me.ImageView.ApplyCommand(New ResampleCommand(New Rectangle(0, 0, Me.ImageView.Image.Width, Me.ImageView.Image.Height), New Size(New Point(frmRedimDlg.iLatime, frmRedimDlg.iInaltime)), ResampleMethod.NearestNeighbor), "Redimensionare")
            End If
            frmRedimDlg.Dispose()

            ' Resampling invalidates the name-to-colour match, so an indexed result drops the
            ' chosen palette and colours are named by RGB again.
            If Me.ImageView.Image.PixelFormat = PixelFormat.Format8bppIndexed Then
                myPaleta.Clear()
            End If

        Catch ex As Exception
            MsgBox("Error on resize")
            MsgBox(ex.Message)
        End Try
        Analiza()
        Me.StatusBarInfo.Text = "Dimensiune: " + CStr(Me.ImageView.Image.Width) + "x" + CStr(Me.ImageView.Image.Height)
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' frmParameters edits the ReducereCulori object in place; its colour count, dithering mode and
    ''' error limit feed one undoable reduction. The chosen palette is then cleared because the new
    ''' entries no longer match it.
    ''' </summary>
    Private Sub mnuReduceColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReduceColors.Click
        Try
            Dim rc As New ReducereCulori
            frm = New frmParameters("Reducere Culori", rc)
            If frm.ShowDialog = DialogResult.OK Then
                Me.ImageView.ApplyCommand(New Effects.ReduceColorsCommand(rc.Culori, rc.ModReducere, _
                   rc.EroareMaxima), "Reducere culori")
                GolestePaleta()
            End If
        Catch ex As Exception
            MsgBox("Error on ReduceColor")
            MsgBox(ex.Message)
        End Try
        UpdateInfo()
        Analiza()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Lists one clickable swatch per palette entry, with the entry index in Tag and clicks routed
    ''' to the dialog's own handler. On OK, the entry stored in lblCuloareVeche.Tag is overwritten
    ''' with the picked colour directly in the palette. The image is then re-reduced without
    ''' dithering as an undoable step, and the counts and names are rebuilt.
    ''' </summary>
    Private Sub mnuReplaceColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReplaceColors.Click
        Analiza()
        Try
            Dim frm As New frmReplace
            Dim k As Byte = 0, cul As Color
            For j = 0 To Me.ImageView.Image.CountColors - 1
                cul = Me.ImageView.Image.Palette.GetEntry(j)
                Dim pic As New PictureBox

                With pic
                    .Height = 16
                    .Width = 100
                    .BackColor = cul

                    ' Swatches are stacked 17 pixels apart, 16 high with a 1-pixel gap.
                    .Location = New Point(0, k * 17)
                    .Name = "PicCulori" + CStr(j)
                    .Tag = j
                    AddHandler pic.Click, AddressOf frm.picbox_Click

                End With

                frm.Panel1.Controls.Add(pic)
                k = k + 1
            Next
            If frm.ShowDialog(Me) = DialogResult.OK Then
                Me.ImageView.Image.Palette.SetEntry(frm.lblCuloareVeche.Tag, frm.lblCuloare.BackColor)
                Me.ImageView.Refresh()
                Me.ImageView.ApplyCommand(New Effects.ReduceColorsCommand(254, DitheringMode.None, _
                        0), "Reducere culori")
                UpdateInfo()
                Analiza()
            End If
            frm.Dispose()
        Catch ex As Exception
            MsgBox("Error on ReduceColor")
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Registration compares the typed code with Cod, which Demo computed at load. Only an exact
    ''' match is stored as the serial value under the key Demo created. On success the menu is
    ''' hidden, and Demo runs again so the watermark and disabled menus are recomputed.
    ''' </summary>
    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        Try
            Dim frm As New frmReg
            frm.txtSerie.Text = Me.Serie
            If frm.ShowDialog = DialogResult.OK Then
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Registry.LocalMachine
                regkey = regkey.OpenSubKey("SOFTWARE\Goblen Designer", True)
                If frm.txtCod.Text = Me.Cod Then
                    regkey.SetValue("serial", frm.txtCod.Text)
                    mnuRegister.Visible = False
                    Demo()
                Else
                    MsgBox("Codul de inregistrare este gresit!")
                End If
            End If
            frm.Dispose()
        Catch ex As Exception
            MsgBox("Error on Register")
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds two columns: a drop-target swatch for each palette entry, and all 256 symbol bitmaps
    ''' as drag sources. Dragging a symbol onto a swatch sets colors(1, entry) to that symbol.
    ''' Analiza runs first and resets every assignment to symbol j for entry j, so each visit starts
    ''' from the identity mapping. A dialog closed without OK restores that identity.
    ''' </summary>
    Private Sub mnuSimboluri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSimboluri.Click
        Analiza()
        Try
            Dim frm As New frmSimb
            Dim k As Byte = 0, cul As Color
            Dim pic As PictureBox

            ' The loop always runs to 255 to load every symbol, but only indexes below CountColors
            ' get a colour swatch.
            For j = 0 To 255
                If j <= Me.ImageView.Image.CountColors - 1 Then
                    cul = Me.ImageView.Image.Palette.GetEntry(j)
                    pic = New PictureBox
                    pic.AllowDrop = True

                    With pic
                        .Height = 16
                        .Width = 100
                        .BackColor = cul

                        .Location = New Point(0, k * 17)
                        .Name = "PicCulori" + CStr(j)
                        .Tag = j

                        AddHandler pic.DragEnter, AddressOf picbox_DragEnter
                        AddHandler pic.DragDrop, AddressOf picbox_DragDrop

                    End With
                    frm.Panel1.Controls.Add(pic)
                    k = k + 1
                End If

                pic = New PictureBox
                pic.AllowDrop = True
                With pic
                    .Height = 16
                    .Width = 16
                    ' Symbol files are numbered from 1, so symbol index j is file j+1.bmp;
                    ' GenereazaHarta loads the same files into the same slots, keeping the preview
                    ' and the print in step.
                    .Image = Image.FromFile(Application.StartupPath + "/simb/" + CStr(j + 1) + ".bmp")
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    .Location = New Point(0, j * 17)
                    .Name = "Pic" + CStr(j)
                    .Tag = j

                    AddHandler pic.MouseDown, AddressOf PicBox_MouseDown

                End With
                frm.Panel2.Controls.Add(pic)
            Next


            If frm.ShowDialog <> DialogResult.OK Then

                For j = 0 To 255
                    colors(1, j) = j
                Next

            End If
            frm.Dispose()
        Catch ex As Exception
            MsgBox("Error on mnuSimboluriClick")
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Records the dragged symbol's number before starting a copy drag of its bitmap; the drop
    ''' handler reads Pozitie to know which symbol arrived.
    ''' </summary>
    Private Sub PicBox_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim objPic As PictureBox = DirectCast(sender, PictureBox)
            Pozitie = objPic.Tag
            objPic.DoDragDrop(New DataObject(DataFormats.Bitmap, objPic.Image), DragDropEffects.Copy)
        Catch
            MessageBox.Show("Eroare copiere imagine!", "Hmmmnnnn...", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Only bitmap data is accepted, so only drags that carry a bitmap can reach picbox_DragDrop.
    ''' </summary>
    Private Sub picbox_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ' If the data is a bitmap, accept it.
            If e.Data.GetDataPresent(DataFormats.Bitmap) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MsgBox("Error on picboxDragEnter")
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the dropped symbol on the colour swatch and maps that swatch's palette entry (its Tag)
    ''' to the symbol number saved at drag start.
    ''' </summary>
    Private Sub picbox_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            Dim objPic As PictureBox = DirectCast(sender, PictureBox)
            ' Set the received bitmap on the PictureBox.
            objPic.Image = DirectCast(e.Data.GetData(DataFormats.Bitmap), Image)

            colors(1, objPic.Tag) = CInt(Pozitie)

        Catch ex As Exception
            MsgBox("Error on picboxDragEnter")
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        Undo()
    End Sub

    Private Sub mnuRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedo.Click
        Redo()
    End Sub

    ''' <summary>
    ''' Opens the frmMouline dialog modally; nothing is read back from it.
    ''' </summary>
    Private Sub mnuMouline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMouline.Click
        Dim frmMouline As New frmMouline
        frmMouline.ShowDialog()
        frmMouline.Dispose()
    End Sub

    ''' <summary>
    ''' Turning off asynchronous processing makes each ApplyCommand finish before the next line
    ''' runs, which Analiza and the palette code rely on when they read the palette straight after a
    ''' command. Default margins and page format are set, then Demo decides the watermark and the
    ''' menus.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.tbEdit.Visible = False
        Me.ImageView.Asynchronous = False
        Me.byteSus = 10
        Me.byteJos = 10
        Me.byteStanga = 10
        Me.byteDreapta = 10
        Me.FormatPagina = enumFormatPagina.A4
        Me.OrientarePagina = enumOrientarePagina.Portret
        Demo()

    End Sub
    ''' <summary>
    ''' Enabled only after an image has loaded, since these commands read ImageView.Image.
    ''' </summary>
    Private Sub ActiveazaMeniurile()
        Me.mnuPrintColor.Enabled = True
        Me.mnuSave.Enabled = True
        Me.mnuPrint.Enabled = True
        Me.mnuEdit.Enabled = True
        Me.mnuGoblen.Enabled = True
    End Sub
    ''' <summary>
    ''' Actions follow button position, so reordering the toolbar changes what each button does.
    ''' Button 6 toggles the viewer's edit tool; button 7 toggles the pushed state that
    ''' ImageView_MouseUp checks before picking or painting pixels.
    ''' </summary>
    Private Sub tbMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbMain.ButtonClick
        Select Case tbMain.Buttons.IndexOf(e.Button)
            Case 0
                Deschide()
            Case 1
                Salveaza()

            Case 2
                If ImageView.Images.Count > 0 Then
                    Tipareste()
                Else
                    MsgBox("Trebuie sa incarcati o imagine inainte de tipari")
                End If
            Case 3
                Setari()
            Case 4
                Undo()
            Case 5
                Redo()
            Case 6
                If ImageView.MouseTool = MouseToolType.Edit Then
                    ImageView.MouseTool = MouseToolType.MouseDefault
                Else
                    ImageView.MouseTool = MouseToolType.Edit

                End If
            Case 7
                If Me.tbEdit.Pushed Then
                    Me.tbEdit.Pushed = False
                Else
                    Me.tbEdit.Pushed = True

                End If
        End Select
    End Sub
    Private Sub Deschide()
        ' Use OpenFileDialog to get a file name.
        If OpenDialog.ShowDialog(Me) = DialogResult.OK Then
            ' The extension decides the loader: .tla files go through the TLA decoder with a fixed
            ' password, and every other type is opened by the viewer.
            If LCase(Path.GetExtension(OpenDialog.FileName)) = ".tla" Then
                Dim tlaCodec As New TlaDecoder
                tlaCodec.Password = "TLA_PASSWORD_PLACEHOLDER"
                Dim inStream As New FileStream(OpenDialog.FileName, FileMode.Open)
                ' The format check reads from the stream, so the stream is rewound to byte 0
                ' before the actual read. A file that fails the check leaves the current image and
                ' menus untouched.
                If tlaCodec.IsValidFormat(inStream) Then
                    ImageView.Asynchronous = False
                    inStream.Seek(0, SeekOrigin.Begin)
                    ImageView.Images.Replace(tlaCodec.Read(inStream, Nothing))
                    inStream.Close()
                Else
                    ' A file the decoder does not recognise loads nothing, and the image shown stays.
                    inStream.Close()
                    Exit Sub
                End If

            Else
                ' Non-TLA images are converted to 8-bit indexed at once, which the palette, symbol
                ' and chart code all expect.
                ImageView.Open(OpenDialog.FileName)
                ImageView.ApplyCommand(New Atalasoft.Imaging.ImageProcessing.ChangePixelFormatCommand(Atalasoft.Imaging.PixelFormat.Format8bppIndexed))
            End If
            ' After any successful load the chosen palette is dropped, colours are rebuilt by
            ' Analiza, and size and colour count are shown.
            ActiveazaMeniurile()
            myPaleta.Clear()
            Analiza()
            Me.StatusBarInfo.Text = "Dimensiune: " + CStr(Me.ImageView.Image.Width) + "x" + CStr(Me.ImageView.Image.Height)
            UpdateInfo()
        End If
    End Sub

    Private Sub Salveaza()
        If SaveDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim bmp As New Codec.BmpEncoder()
            ' The image is always BMP-encoded, whatever extension was typed.
            ImageView.Save(SaveDialog.FileName, bmp)
        End If
    End Sub

    ''' <summary>
    ''' Reduces the image to at most 255 colours without dithering, as a command with no undo
    ''' description. Row 0 of colors gets each entry's ARGB and row 1 gets identity symbols. Each
    ''' entry is then named: with a palette, an entry takes the name and code of a palette colour
    ''' with exactly the same RGB, and the last match wins. Without a palette, entry (200, 100, 50)
    ''' gets name "100 - 50" and code "200", so its legend line reads "countP - 200 - 100 - 50".
    ''' </summary>
    Private Sub Analiza()

        Try

            Me.ImageView.ApplyCommand(New Effects.ReduceColorsCommand(255, DitheringMode.None, _
                        0))

            For j = 0 To Me.ImageView.Image.CountColors - 1
                colors(0, j) = Me.ImageView.Image.Palette.GetEntry(j).ToArgb
                colors(1, j) = j
            Next

            For j = 0 To Me.ImageView.Image.CountColors - 1
                If myPaleta.Count > 0 Then
                    For Each culoarePaleta As Culoare In myPaleta
                        ' RGB packs only red, green and blue, so alpha plays no part in the match.
                        If RGB(Me.ImageView.Image.Palette.GetEntry(j).R, Me.ImageView.Image.Palette.GetEntry(j).G, Me.ImageView.Image.Palette.GetEntry(j).B) = RGB(culoarePaleta.Red, culoarePaleta.Green, culoarePaleta.Blue) Then
                            DenumireCuloare(0, j) = culoarePaleta.Name
                            DenumireCuloare(1, j) = culoarePaleta.Cod

                        End If
                    Next
                Else
                    DenumireCuloare(0, j) = CStr(Me.ImageView.Image.Palette.GetEntry(j).G) + " - " + CStr(Me.ImageView.Image.Palette.GetEntry(j).B)
                    DenumireCuloare(1, j) = CStr(Me.ImageView.Image.Palette.GetEntry(j).R)

                End If

            Next
        Catch ex As Exception
            MsgBox("Error on picboxDoubleClick")
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Collects distinct RGB triples of a direct-colour image by scanning every pixel. An 8-bit
    ''' image returns at once.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Try
            Dim fr As Int32 = 0
            Dim i, k, j, coef As Int32
            Dim exista As Boolean

            ' Bytes per pixel, e.g. 24-bit gives 3 and 32-bit gives 4; 8-bit gives 1 and leaves.
            coef = CInt(Me.ImageView.Image.ColorDepth / 8)
            Select Case coef
                Case 1

                    Exit Sub

                Case Else
                    Dim aImageData(Me.ImageView.Image.RowStride * Me.ImageView.Image.Height - 1) As Byte
                    System.Runtime.InteropServices.Marshal.Copy(Me.ImageView.Image.ImageData, aImageData, 0, Me.ImageView.Image.RowStride * Me.ImageView.Image.Height)

                    Dim arrColori(Me.ImageView.Image.CountColors) As Integer

                    'Pentru fiecare pozitie
                    'Salveaza coloarea daca acesta nu exista in colectie

                    arrColori(0) = RGB(aImageData(0), aImageData(1), aImageData(2))
                    j = 1
                    For k = 0 To Me.ImageView.Image.Height - 1
                        ' Each row starts at k * RowStride because rows may be padded past Width *
                        ' coef bytes.
                        fr = k * Me.ImageView.Image.RowStride
                        For i = 0 To Me.ImageView.Image.Width - 1
                            exista = False
                            ' Linear search among the j colours found so far; a new triple is
                            ' appended at index j.
                            For l As Int32 = 0 To j - 1
                                If arrColori(l) = RGB(aImageData(fr), aImageData(fr + 1), aImageData(fr + 2)) Then
                                    exista = True
                                    Exit For
                                End If
                            Next
                            If exista = False Then
                                arrColori(j) = RGB(aImageData(fr), aImageData(fr + 1), aImageData(fr + 2))
                                j += 1
                            End If
                            fr += coef
                        Next
                    Next
            End Select
        Catch ex As Exception
            MsgBox("Error on Anchor")
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Applies the palette ticked in frmPaleta. An undo point is added first because SetEntry
    ''' changes the palette directly rather than through a command. Each entry is snapped to its
    ''' nearest palette colour, and the image is re-reduced under the "NoUndo" label that Undo and
    ''' Redo step over. Snapping runs again so entries produced by the reduction are palette colours
    ''' too. Names and counts are then rebuilt.
    ''' </summary>
    Private Sub mnupaleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaleta.Click

        Try

            Dim frm As New frmPaleta

            If frm.ShowDialog = DialogResult.OK Then

                Me.ImageView.Undos.Add("Aplicare Paleta", True)
                FillPaleteCollection(frm.lvwCulori)

                ReplacePaletteColor()
                Me.ImageView.ApplyCommand(New Effects.ReduceColorsCommand(255, DitheringMode.None, _
                        0), "NoUndo")

                ReplacePaletteColor()

                Me.StatusBarPaleta.Text = "Paleta: " + frm.cboPaleta.Text
                UpdateInfo()
                Analiza()


            End If
            frm.Dispose()
            Me.ImageView.Refresh()

        Catch ex As Exception
            MsgBox("Error on mnuPaleta")
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds myPaleta from the checked rows: the item text is the name, subitem 1 the code, and
    ''' subitems 2 to 4 red, green and blue as text from 0 to 255. A value CByte cannot convert
    ''' stops the loop with an error message, and rows added before it are kept.
    ''' </summary>
    Sub FillPaleteCollection(ByRef lvwView As ListView)
        Try

            myPaleta.Clear()

            With lvwView
                For Each lvwItem As ListViewItem In .CheckedItems
                    Dim culoareNoua As New Culoare
                    If lvwItem.Checked = True Then
                        culoareNoua.Name = lvwItem.Text
                        culoareNoua.Cod = lvwItem.SubItems(1).Text
                        culoareNoua.Red = CByte(lvwItem.SubItems(2).Text)
                        culoareNoua.Green = CByte(lvwItem.SubItems(3).Text)
                        culoareNoua.Blue = CByte(lvwItem.SubItems(4).Text)
                        myPaleta.Add(culoareNoua)
                    End If
                Next
            End With

        Catch ex As Exception
            MessageBox.Show("Eroare la umplerea colectiei Paleta", "Eroare", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces every palette entry with the myPaleta colour at the smallest squared RGB distance.
    ''' A strict comparison keeps the earlier colour on a tie. For entry (100, 100, 100), (110, 100,
    ''' 100) at distance 100 beats (100, 90, 95) at 100 + 25 = 125.
    ''' </summary>
    Sub ReplacePaletteColor()
        Try
            Dim j, k As Integer
            Dim r, g, b As Byte
            Dim r1, g1, b1 As Byte

            For j = 0 To Me.ImageView.Image.Palette.Colors - 1
                r = Me.ImageView.Image.Palette.GetEntry(j).R
                g = Me.ImageView.Image.Palette.GetEntry(j).G
                b = Me.ImageView.Image.Palette.GetEntry(j).B
                ' Above the largest squared distance, 3 * 255 ^ 2, so the nearest thread always
                ' wins; with no threads the entry keeps its own colour.
                k = Integer.MaxValue
                r1 = r : g1 = g : b1 = b

                For Each Culoare As Culoare In myPaleta
                    If k > (Int(Culoare.Red) - r) ^ 2 + (Int(Culoare.Green) - g) ^ 2 + (Int(Culoare.Blue) - b) ^ 2 Then

                        k = (Int(Culoare.Red) - r) ^ 2 + (Int(Culoare.Green) - g) ^ 2 + (Int(Culoare.Blue) - b) ^ 2

                        r1 = Culoare.Red
                        g1 = Culoare.Green
                        b1 = Culoare.Blue

                    End If


                Next
                ' FromArgb with three arguments writes a fully opaque colour.
                Me.ImageView.Image.Palette.SetEntry(j, System.Drawing.Color.FromArgb(r1, g1, b1))
            Next j
        Catch ex As Exception
            MsgBox(ex.Message)
            MessageBox.Show("Eroare la inlocuirea culorilor din paleta", "Eroare", MessageBoxButtons.OK)

        End Try
    End Sub

    ''' <summary>
    ''' Draws the symbol chart into the temp folder. It clears temp, loads the 256 symbol bitmaps
    ''' and, for each page (k across, z down), draws one symbol per pixel with headers, watermark
    ''' and labels every ten cells, then saves it as p{n}.jpg with n = (z-1)*NPO + k. With NPO 3,
    ''' the page at z 2, k 1 is p4. Legend files l1.jpg onward follow. NPO, NSO, NPV, NSV,
    ''' TipPagina, Matrice and colors must already be set.
    ''' </summary>
    Private Sub GenereazaHarta()

        Try
            Kill(Application.StartupPath + "\temp\*.*")
        Catch ex As Exception
            MsgBox("Nu pot sterge fisierele temporare!")
            MsgBox(ex.Message)
        End Try


        Dim fontDemo As System.Drawing.Font
        Dim fontRenderBold As SolidBrush
        Dim fontBold As System.Drawing.Font
        Dim g As Graphics
        Dim i, j, k, z As Int32
        Dim nrPagOriz As Byte
        Dim nrPagVert As Byte


        Try

            'planseta
            Dim sTotalPag As Object
            Dim sSimb() As Image
            sTotalPag = Image.FromFile(Application.StartupPath + "/" + TipPagina)

            g = Graphics.FromImage(sTotalPag)

            fontBold = New System.Drawing.Font("Arial", 10)

            fontDemo = New System.Drawing.Font("Arial Black", 48, FontStyle.Bold)

            fontRenderBold = New SolidBrush(Color.Black)


            ' Slot i-1 holds file i.bmp, so the symbol number in colors(1, x) indexes this array
            ' directly.
            ReDim sSimb(255)
            For i = 1 To 256
                sSimb(i - 1) = Image.FromFile(Application.StartupPath + "/simb/" + CStr(i) + ".bmp")
            Next

            For k = 1 To NPO

                For z = 1 To NPV
                    Me.ImageView.Images.Current = ImageView.Images(0)
                    ' Full pages hold NSV*10 rows and NSO*10 columns; the last row and column of
                    ' pages take the rest. Height 250 with NSV 8 gives 80 rows per page, 4 pages
                    ' down, and 250 - 240 = 10 rows on the last.
                    nrPagVert = NSV * 10
                    nrPagOriz = NSO * 10

                    If z = NPV Then
                        nrPagVert = Me.ImageView.Image.Height - NSV * (z - 1) * 10
                    End If

                    If k = NPO Then
                        nrPagOriz = Me.ImageView.Image.Width - NSO * (k - 1) * 10
                    End If

                    For j = 1 To nrPagVert
                        For i = 1 To nrPagOriz
                            ' Cells are 11 pixels apart plus one extra pixel per started group of
                            ' ten (Ceiling(i/10)), which leaves a gap line between blocks. With a
                            ' left margin of 10, cell 11 lands at x = 121 + 2 + 10 + 10 = 143. The
                            ' Matrice offsets (k-1)*NSO*10 and (z-1)*NSV*10 move to this page's
                            ' part of the image.
                            g.DrawImage(sSimb(colors(1, Matrice((i - 1) + (k - 1) * NSO * 10, (j - 1) + (z - 1) * NSV * 10))), 11 * i + CInt(Math.Ceiling(i / 10)) + Me.byteStanga + 10, 11 * j + CInt(Math.Ceiling(j / 10)) + Me.byteSus + 20)
                        Next
                    Next

                    g.DrawString("WWW.STITCHCHARTS.EXAMPLE        " + "Pagina " + CStr((z - 1) * NPO + k), fontBold, fontRenderBold, 20, 2 + Me.byteSus)

                    g.DrawString(sDemo, fontDemo, fontRenderBold, 120, 200)
                    g.DrawString(sDemo, fontDemo, fontRenderBold, 120, 350)
                    g.DrawString(sDemo, fontDemo, fontRenderBold, 120, 500)

                    ' Column labels sit every 110 pixels (ten 11-pixel cells) and show absolute
                    ' column numbers, e.g. 80, 90, … on the second page across when NSO is 8.
                    For j = 0 To Math.Ceiling(nrPagOriz / 10) - 1
                        g.DrawString(CStr(j * 10 + (k - 1) * NSO * 10), fontBold, fontRenderBold, 110 * j + 11 + Me.byteStanga + 10, 15 + Me.byteSus)
                    Next

                    For i = 0 To Math.Ceiling(nrPagVert / 10) - 1
                        g.DrawString(CStr(i * 10 + (z - 1) * NSV * 10), fontBold, fontRenderBold, Me.byteStanga, 110 * i + 23 + Me.byteSus)
                    Next

                    ' Each page is saved, then the Graphics and bitmap are released and a fresh
                    ' background is loaded, so every page starts blank.
                    sTotalPag.Save(Application.StartupPath + "/temp/p" + CStr((z - 1) * NPO + k) + ".jpg", Imaging.ImageFormat.Jpeg)
                    g.Dispose()
                    sTotalPag.Dispose()
                    sTotalPag = Image.FromFile(Application.StartupPath + "/" + TipPagina)
                    g = Graphics.FromImage(sTotalPag)
                Next
            Next

            g.Dispose()
            sTotalPag.Dispose()
            ' Legend pages always use the a4 background, whatever format was chosen. pp stays 0,
            ' so entries form one column 20 pixels apart.
            sTotalPag = Image.FromFile(Application.StartupPath + "/a4.bmp")
            g = Graphics.FromImage(sTotalPag)
            g.DrawString("WWW.STITCHCHARTS.EXAMPLE        " + "Legenda pagina 1", fontBold, fontRenderBold, 20, 10)
            Dim linie, pp As Integer
            pp = 0
            linie = 1
            Dim contor As Byte = 1
            Dim brush As SolidBrush

            For j = 0 To Me.ImageView.Image.CountColors - 1
                ' Each legend line shows the colour's symbol, a 30x15 swatch of its colour, then
                ' its pixel count with "P", its code and its name.
                g.DrawImage(sSimb(colors(1, j)), 20 + pp * 250, linie * 20 + 30)
                brush = New SolidBrush(Color.FromArgb(colors(0, j)))
                g.FillRectangle(brush, 50 + pp * 250, linie * 20 + 30, 30, 15)
                brush.Dispose()
                g.DrawString(colors(2, j) & "P - " & DenumireCuloare(1, j) & " - " & DenumireCuloare(0, j), fontBold, fontRenderBold, 100 + pp * 250, linie * 20 + 30)
                linie = linie + 1
                ' Each page holds 40 entries, as Tipareste counts them: it is closed after entries
                ' 39, 79, … 239 and after the last colour. The blank page opened after the last
                ' save is never written.
                If j = 39 Or j = 79 Or j = 119 Or j = 159 Or j = 199 Or j = 239 Or j = Me.ImageView.Image.CountColors - 1 Then
                    ' Legend files are numbered from 1 by contor, matching the page count that
                    ' Tipareste passes as ceiling(colours / 40).
                    sTotalPag.Save(Application.StartupPath + "/temp/l" + CStr(contor) + ".jpg", Imaging.ImageFormat.Jpeg)
                    g.Dispose()
                    sTotalPag.Dispose()
                    sTotalPag = Image.FromFile(Application.StartupPath + "/a4.bmp")
                    g = Graphics.FromImage(sTotalPag)
                    Dim TitluLegenda As String = "WWW.STITCHCHARTS.EXAMPLE        " + "Legenda pagina " + CStr(contor + 1)
                    g.DrawString(TitluLegenda, fontBold, fontRenderBold, 20, 10)
                    linie = 1
                    contor = contor + 1

                End If
            Next
            g.Dispose()
            sTotalPag.Dispose()
            sTotalPag = Nothing
        Catch ex As Exception
            MsgBox("Error on mnuGenereazaHarta")
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works out how many ten-column blocks fit across a page and how many pages the image width
    ''' needs. Usable length is the page constant minus both margins and 20, plus Spatiu; a block
    ''' takes (marimeSimbol-1)*10 + Spatiu pixels. With a4 portrait, margins 10 and 10, size 12 and
    ''' Spatiu 1: 633 / 111 gives 5 blocks (NSO 5, 50 cells per page), so a 120-pixel-wide image
    ''' needs 3 pages. NPO, NSO and TipPagina are set as side effects, and callers use those, not
    ''' the return value.
    ''' </summary>
    Private Function NrPaginiOrizontale(ByVal marimeSimbol As Object) As Byte
        Try

            If FormatPagina Then
                If OrientarePagina Then
                    ' Size 12 gives 111 pixels per block, matching the 11-pixel cells plus gap in
                    ' GenereazaHarta; size 10 gives 91, matching the 9-pixel cells of
                    ' GenereazaHartaColor.
                    NrPaginiOrizontale = Math.Ceiling(CDbl(Me.ImageView.Image.Width / (Int((1344 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSO = CInt(Int((1344 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a3l.bmp"
                Else
                    NrPaginiOrizontale = Math.Ceiling(CDbl(Me.ImageView.Image.Width / (Int((950 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSO = CInt(Int((950 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a3.bmp"
                End If
            Else
                If OrientarePagina Then
                    NrPaginiOrizontale = Math.Ceiling(CDbl(Me.ImageView.Image.Width / (Int((950 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSO = CInt(Int((950 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a4l.bmp"
                Else
                    NrPaginiOrizontale = Math.Ceiling(CDbl(Me.ImageView.Image.Width / (Int((672 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSO = CInt(Int((672 - (CByte(byteStanga + byteDreapta) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a4.bmp"
                End If
            End If
            NPO = NrPaginiOrizontale

        Catch ex As Exception
            MsgBox("Error on NrPaginiOrizontale")
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Same calculation down the page using the top and bottom margins, with the page constants
    ''' swapped between orientations. It sets NPV, NSV and TipPagina. Because Tipareste calls it
    ''' second, its TipPagina is the one used, with the same file for each format and orientation.
    ''' </summary>
    Private Function NrPaginiVerticale(ByVal marimeSimbol As Object) As Byte
        Try
            If FormatPagina Then
                If OrientarePagina Then
                    NrPaginiVerticale = Math.Ceiling(CDbl(Me.ImageView.Image.Height / (Int((950 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSV = CInt(Int((950 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a3l.bmp"
                Else
                    NrPaginiVerticale = Math.Ceiling(CDbl(Me.ImageView.Image.Height / (Int((1344 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSV = CInt(Int((1344 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a3.bmp"
                End If
            Else
                If OrientarePagina Then
                    NrPaginiVerticale = Math.Ceiling(CDbl(Me.ImageView.Image.Height / (Int((672 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSV = CInt(Int((672 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a4l.bmp"
                Else
                    NrPaginiVerticale = Math.Ceiling(CDbl(Me.ImageView.Image.Height / (Int((950 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)) * 10)))
                    NSV = CInt(Int((950 - (CByte(byteSus + byteJos) + 20) + Spatiu) / ((marimeSimbol - 1) * 10 + Spatiu)))
                    TipPagina = "a4.bmp"
                End If
            End If

            NPV = NrPaginiVerticale
        Catch ex As Exception
            MsgBox("Error on NrPaginiOrizontale")
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Zeroes the per-colour counts, copies the raw pixel buffer and stores the first byte of every
    ''' pixel in Matrice(x, y), counting each value in row 2 of colors. For the 8-bit indexed images
    ''' the rest of the form works on, that byte is the palette index; rows are walked from j *
    ''' RowStride to skip padding.
    ''' </summary>
    Private Sub ImageToArray(ByVal Image As AtalaImage)
        Try
            Dim aImageData() As Byte
            Dim i, j, coef, currentByte As Int32
            For i = 0 To 255
                colors(2, i) = 0
            Next
            ReDim aImageData(Image.RowStride * Image.Height)
            ReDim Matrice(Image.Width - 1, Image.Height - 1)
            System.Runtime.InteropServices.Marshal.Copy(Image.ImageData, aImageData, 0, Image.RowStride * Image.Height)
            currentByte = 0

            coef = CInt(Image.ColorDepth / 8)

            For j = 0 To Image.Height - 1
                currentByte = j * Image.RowStride
                For i = 0 To Image.Width - 1
                    Matrice(i, j) = aImageData(currentByte)
                    colors(2, aImageData(currentByte)) += 1
                    currentByte += coef
                Next
            Next

        Catch ex As Exception
            MsgBox("Error on ImageToArray")
            MsgBox(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Copies margins, orientation and format into a settings object for the generic parameters
    ''' dialog and copies them back only on OK, so Cancel leaves the print layout unchanged.
    ''' </summary>
    Private Sub Setari()
        Try
            Dim sett As New settingsParameters
            frm = New frmParameters("Setari", sett)

            sett.Sus = byteSus
            sett.Jos = byteJos
            sett.Dreapta = byteDreapta
            sett.Stanga = byteStanga
            sett.OrientarePagina = OrientarePagina
            sett.FormatPagina = FormatPagina

            If frm.ShowDialog = DialogResult.OK Then

                byteSus = sett.Sus
                byteJos = sett.Jos
                byteStanga = sett.Stanga
                byteDreapta = sett.Dreapta
                OrientarePagina = sett.OrientarePagina
                FormatPagina = sett.FormatPagina

            End If

            frm.Dispose()

        Catch ex As Exception
            MsgBox("Error on Setari")
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Tipareste()
    End Sub
    ''' <summary>
    ''' Runs the print steps in their required order for symbol size 12: page counts, pixel matrix,
    ''' then the chart and legend files. It then gives the preview the number of chart pages and of
    ''' legend pages at 40 colours each.
    ''' </summary>
    Private Sub Tipareste()
        Try
            NrPaginiOrizontale(12)
            NrPaginiVerticale(12)
            ImageToArray(ImageView.Image)
            GenereazaHarta()
            Dim frmPreview As New frmPreview
            frmPreview.FormatPagina = FormatPagina
            frmPreview.OrientarePagina = OrientarePagina
            frmPreview.NrPaginiDiagrama = NPV * NPO
            frmPreview.NrPaginiLegenda = Math.Ceiling(ImageView.Image.CountColors / 40)
            frmPreview.ShowDialog()
            frmPreview.Dispose()
        Catch ex As Exception
            MsgBox("Error on Tipareste")
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Brightness and contrast run on a 24-bit copy so they act on true RGB, and the image is
    ''' returned to 8-bit indexed for the rest of the program. The chosen palette is then dropped,
    ''' even on Cancel.
    ''' </summary>
    Private Sub mnuContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContrast.Click

        Try
            Dim frm As New frmContrast
            If frm.ShowDialog = DialogResult.OK Then
                Me.ImageView.ApplyCommand(New ChangePixelFormatCommand(Atalasoft.Imaging.PixelFormat.Format24bppRgb), "Contrast")
                Me.ImageView.ApplyCommand(New Effects.BrightnessContrastCommand(frm.hsbLuminozitate.Value, frm.hsbContrast.Value))
                Me.ImageView.ApplyCommand(New ChangePixelFormatCommand(Atalasoft.Imaging.PixelFormat.Format8bppIndexed))
            End If
            frm.Dispose()
            GolestePaleta()
        Catch ex As Exception
            MsgBox("Error on mnuContrast")
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Inspects the entry at Count - NumUndos and undoes while its description is "NoUndo", then
    ''' undoes one more. This lets an applied palette revert in one step together with its hidden
    ''' re-reduction.
    ''' </summary>
    Private Sub Undo()
        If Me.ImageView.Undos.NumUndos > 0 Then
            While Me.ImageView.Undos.Item(Me.ImageView.Undos.Count - Me.ImageView.Undos.NumUndos).Description = "NoUndo"
                Me.ImageView.Undos.Undo()
            End While
            Me.ImageView.Undos.Undo()
        End If

        GolestePaleta()
        Me.StatusBarInfo.Text = "Dimensiune: " + CStr(Me.ImageView.Image.Width) + "x" + CStr(Me.ImageView.Image.Height)
    End Sub

    ''' <summary>
    ''' After one redo, keeps redoing while the entry at NumRedos - 1 is "NoUndo", so a redone
    ''' palette brings its hidden reduction back with it. Undo and redo both drop the chosen
    ''' palette, because the restored image no longer matches its names.
    ''' </summary>
    Private Sub Redo()
        If Me.ImageView.Undos.NumRedos > 0 Then
            Me.ImageView.Undos.Redo()
            While Me.ImageView.Undos.NumRedos > 0 AndAlso Me.ImageView.Undos.Item(Me.ImageView.Undos.NumRedos - 1).Description = "NoUndo"
                Me.ImageView.Undos.Redo()
            End While

        End If
        GolestePaleta()
        Me.StatusBarInfo.Text = "Dimensiune: " + CStr(Me.ImageView.Image.Width) + "x" + CStr(Me.ImageView.Image.Height)
    End Sub

    ''' <summary>
    ''' Only an 8-bit indexed image resets the palette; other formats keep the current palette and
    ''' label.
    ''' </summary>
    Private Sub GolestePaleta()
        If Me.ImageView.Image.PixelFormat = PixelFormat.Format8bppIndexed Then
            myPaleta.Clear()
            Me.StatusBarPaleta.Text = "Paleta: Inexistenta"
        End If
    End Sub

    ''' <summary>
    ''' Builds the registration code from the character codes of the text's first, last and two
    ''' middle characters. Those four numbers also form Serie, which the register dialog shows. Four
    ''' products and sums are each rewritten through BaseConversion into letters and digits and cut
    ''' to five characters, then joined with dashes.
    ''' </summary>
    Private Function criptare(ByVal text As String) As Object

        Try
            Dim lung = Len(text)
            Dim a = Asc(Mid(text, 1, 1))
            Dim b = Asc(Mid(text, lung, 1))
            Dim c = Asc(Mid(text, lung / 2, 1))
            Dim d = Asc(Mid(text, lung / 2 + 1, 1))

            Me.Serie = a & "-" & b & "-" & c & "-" & d

            Dim e As Object = Mid(BaseConversion(CStr(a * b + (c + d) * 10000), "0123456789", "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"), 1, 5)
            Dim f As Object = Mid(BaseConversion(CStr(b * d + (a + b) * 20000), "0123456789", "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"), 1, 5)
            Dim g As Object = Mid(BaseConversion(CStr(a * c + (b + d) * 30000), "0123456789", "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"), 1, 5)
            Dim h As Object = Mid(BaseConversion(CStr(b * d + (c + a) * 40000), "0123456789", "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"), 1, 5)

            criptare = e + "-" + f + "-" + g + "-" + h
        Catch ex As Exception
            MsgBox("Error on encrypt")
            MsgBox(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Decides registration at start-up and after a successful registration. It reads the C:\
    ''' volume serial, ensures the registry key exists, and takes a serial from the DriveInfo object
    ''' when that has one, else from the volume. It computes Cod from that serial and compares it
    ''' with the stored value. A match clears the watermark and hides the register menu. Otherwise
    ''' the watermark becomes "DEMONSTRATIV" and contrast, the mouline dialog and saving are
    ''' disabled. An error leaves the "DEMO" watermark set at 986.
    ''' </summary>
    Private Sub Demo()
        Dim volName As String, sn As UInt32, serieDisc As String, fs As String, maxl As Int32, fsflags As Int32
        Dim r As Int32
        Dim lpRoot As Int32
        Dim drInfo As DriveInfo


        Try
            volName = Space(200)
            fs = Space(200)

            r = GetVolumeInformation("C:\", volName, 200, sn, maxl, fsflags, fs, 200)

            Dim regkey As Microsoft.Win32.RegistryKey
            regkey = Registry.LocalMachine
            regkey = regkey.CreateSubKey("SOFTWARE\Goblen Designer")

            sDemo = "DEMO"

            lpRoot = 0
            drInfo = New DriveInfo(lpRoot)

            If Not drInfo.SerialNumber Is Nothing Then
                serieDisc = drInfo.SerialNumber
                Me.Cod = criptare(serieDisc)
                If Me.Cod = regkey.GetValue("serial") Then
                    sDemo = ""
                    mnuRegister.Visible = False

                Else
                    sDemo = "DEMONSTRATIV"
                    Me.mnuContrast.Enabled = False
                    Me.mnuMouline.Enabled = False
                    Me.mnuSave.Enabled = False
                End If
            Else
                serieDisc = sn.ToString()
                Me.Cod = criptare(serieDisc)
                If Me.Cod = regkey.GetValue("serial") Then
                    sDemo = ""
                    mnuRegister.Visible = False
                Else

                    sDemo = "DEMONSTRATIV"
                    Me.mnuContrast.Enabled = False
                    Me.mnuMouline.Enabled = False
                    Me.mnuSave.Enabled = False

                End If
            End If

        Catch ex As Exception
            MsgBox("Error on Demo")
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim frm As New frmAbout
        If frm.ShowDialog = DialogResult.OK Then

        End If
        frm.Dispose()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Opens the compiled help file expected next to the executable.
        Help.ShowHelp(Me, Application.StartupPath + "\goblendesigner.chm")
    End Sub


    ''' <summary>
    ''' Colour version of the chart. It uses the same pagination and page numbering as
    ''' GenereazaHarta, but each pixel becomes an 8x8 square of its palette colour on a 9-pixel
    ''' pitch, with the same extra pixel after every ten cells. No symbols or legend are produced.
    ''' </summary>
    Private Sub GenereazaHartaColor()

        Try
            Kill(Application.StartupPath + "\temp\*.*")
        Catch ex As Exception
            MsgBox("Nu pot sterge fisierele temporare c!")
            MsgBox(ex.Message)
        End Try


        Dim fontDemo As System.Drawing.Font
        Dim fontRenderBold As SolidBrush
        Dim fontBold As System.Drawing.Font
        Dim g As Graphics
        Dim i, k, z As Int32
        Dim nrPagOriz As Byte
        Dim nrPagVert As Byte


        Try

            'planseta
            Dim sTotalPag As Object
            sTotalPag = Image.FromFile(Application.StartupPath + "/" + TipPagina)

            g = Graphics.FromImage(sTotalPag)

            fontBold = New System.Drawing.Font("Arial", 10)

            fontDemo = New System.Drawing.Font("Arial Black", 48, FontStyle.Bold)

            fontRenderBold = New SolidBrush(Color.Black)


            Dim j As Integer
            Dim brush As SolidBrush
            For k = 1 To NPO

                For z = 1 To NPV
                    Me.ImageView.Images.Current = ImageView.Images(0)
                    nrPagVert = NSV * 10
                    nrPagOriz = NSO * 10

                    If z = NPV Then
                        nrPagVert = Me.ImageView.Image.Height - NSV * (z - 1) * 10
                    End If

                    If k = NPO Then
                        nrPagOriz = Me.ImageView.Image.Width - NSO * (k - 1) * 10
                    End If

                    For j = 1 To nrPagVert
                        For i = 1 To nrPagOriz
                            ' The fill colour comes from row 0 of colors, so Analiza must have run
                            ' since the last palette change for the chart to match the image.
                            brush = New SolidBrush(Color.FromArgb(colors(0, Matrice((i - 1) + (k - 1) * NSO * 10, (j - 1) + (z - 1) * NSV * 10))))
                            g.FillRectangle(brush, 9 * i + CInt(Math.Ceiling(i / 10)) + Me.byteStanga + 15, 9 * j + CInt(Math.Ceiling(j / 10)) + Me.byteSus + 20, 8, 8)
                            brush.Dispose()
                        Next
                    Next

                    g.DrawString("WWW.STITCHCHARTS.EXAMPLE        " + "Pagina " + CStr((z - 1) * NPO + k), fontBold, fontRenderBold, 20, 2 + Me.byteSus)

                    g.DrawString(sDemo, fontDemo, fontRenderBold, 60, 200)
                    g.DrawString(sDemo, fontDemo, fontRenderBold, 60, 350)
                    g.DrawString(sDemo, fontDemo, fontRenderBold, 60, 500)

                    For j = 0 To Math.Ceiling(nrPagOriz / 10) - 1
                        ' Labels sit every 90 pixels, ten 9-pixel cells, and show absolute column
                        ' and row numbers as in the symbol chart.
                        g.DrawString(CStr(j * 10 + (k - 1) * NSO * 10), fontBold, fontRenderBold, 90 * j + 10 + Me.byteStanga + 10, 15 + Me.byteSus)
                    Next

                    For i = 0 To Math.Ceiling(nrPagVert / 10) - 1
                        g.DrawString(CStr(i * 10 + (z - 1) * NSV * 10), fontBold, fontRenderBold, Me.byteStanga, 90 * i + 20 + Me.byteSus)
                    Next

                    sTotalPag.Save(Application.StartupPath + "/temp/p" + CStr((z - 1) * NPO + k) + ".jpg", Imaging.ImageFormat.Jpeg)
                    g.Dispose()
                    sTotalPag.Dispose()
                    sTotalPag = Image.FromFile(Application.StartupPath + "/" + TipPagina)
                    g = Graphics.FromImage(sTotalPag)
                Next
            Next
            g.Dispose()
            sTotalPag.Dispose()
            sTotalPag = Nothing
        Catch ex As Exception
            MsgBox("Error on GenereazaHartaColor")
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Colour printing uses size 10 in the page counts, giving 91 pixels per ten-cell block to fit
    ''' the 9-pixel squares, and tells the preview there are no legend pages.
    ''' </summary>
    Private Sub mnuPrintColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintColor.Click
        Try
            NrPaginiOrizontale(10)
            NrPaginiVerticale(10)
            ImageToArray(ImageView.Image)
            GenereazaHartaColor()
            Dim frmPreview As New frmPreview
            frmPreview.FormatPagina = FormatPagina
            frmPreview.OrientarePagina = OrientarePagina
            frmPreview.NrPaginiDiagrama = NPV * NPO
            frmPreview.NrPaginiLegenda = 0
            frmPreview.ShowDialog()
            frmPreview.Dispose()
        Catch ex As Exception
            MsgBox("Error on PrintColor")
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub menuImageZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageZoom25.Click, menuImageZoom200.Click, menuImageZoom1000.Click, menuImageZoom500.Click, menuImageZoom100.Click, menuImageZoom50.Click
        Dim menu As MenuItem = DirectCast(sender, MenuItem)
        Me.ImageView.AntialiasDisplay = AntialiasDisplayMode.Never
        ' The zoom is chosen by the item's position in its menu, not by which handler name fired;
        ' the magnifier is always four times the view zoom.
        Select Case menu.Index
            Case 0
                Me.ImageView.Zoom = 0.25
                Me.ImageView.Magnifier.Zoom = 1
            Case 1
                Me.ImageView.Zoom = 0.5
                Me.ImageView.Magnifier.Zoom = 2
            Case 2
                Me.ImageView.Zoom = 1.0
                Me.ImageView.Magnifier.Zoom = 4
            Case 3
                Me.ImageView.Zoom = 2.0
                Me.ImageView.Magnifier.Zoom = 8
            Case 4
                Me.ImageView.Zoom = 5.0
                Me.ImageView.Magnifier.Zoom = 20
            Case 5
                Me.ImageView.Zoom = 10.0
                Me.ImageView.Magnifier.Zoom = 40
        End Select

    End Sub


    ''' <summary>
    ''' Acts only while the edit toggle button is pushed. A right click picks up the palette index
    ''' under the last tracked pixel; any other button writes that index there and repaints.
    ''' </summary>
    Private Sub ImageView_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImageView.MouseUp
        If Me.tbEdit.Pushed = True Then

            If e.Button = MouseButtons.Right Then
                Me.PixelIndex = Me.ImageView.Image.GetPixelIndex(X, Y)

            Else
                Me.ImageView.Image.SetPixelIndex(X, Y, Me.PixelIndex)
                Me.ImageView.Refresh()
            End If

        End If
    End Sub
End Class
