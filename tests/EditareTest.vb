Imports GoblenDesigner

Public Class EditareTest
    ''' <summary>
    ''' Wraps the viewer's current image dimensions in a Size, so each check compares width and
    ''' height in one assertion.
    ''' </summary>
    Private Shared Function Marime(ui As Ui) As Size
        Return New Size(ui.Main.ImageView.Image.Width, ui.Main.ImageView.Image.Height)
    End Function

    ''' <summary>Editare > Redimensionare, where pas fills the dialog; gives what the dialog showed as the new size.</summary>
    Private Shared Function Redimensioneaza(ui As Ui, pas As Action(Of frmRedim)) As String
        Dim aratat As String = Nothing
        ' txtDimensiuneNoua is read after pas has filled the fields and before OK is clicked, so
        ' the returned text is the size the dialog computed from those inputs, not the image size
        ' read afterwards.
        ui.La(Of frmRedim)(Sub(f)
                               pas(f)
                               aratat = f.txtDimensiuneNoua.Text
                               f.cmdOK.PerformClick()
                           End Sub)
        ' Clicking Redimensionare is what brings up frmRedim; the returned text is only set once
        ' that dialog has run.
        ui.Main.mnuResize.PerformClick()
        Return aratat
    End Function

    <Fact>
    Sub RedimensionareaDaImaginiiMarimeaAratataDeDialog()
        Using ui As New Ui
            ' Dungi(40, 20, Patru) gives four vertical stripes of 10 columns each, so the image
            ' starts at 40 x 20 with exactly four colours.
            ui.Deschide(Dungi(40, 20, Patru))
            ' An empty step changes no field, so the dialog must show the current size and OK must
            ' leave the image as it is.
            Assert.Equal("40 x 20 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 End Sub))
            Assert.Equal(New Size(40, 20), Marime(ui))
            ' With the aspect box off, a new width of 60 leaves the height at 20.
            Assert.Equal("60 x 20 pixeli", Redimensioneaza(ui, Sub(f) f.txtLatime.Text = "60"))
            Assert.Equal(New Size(60, 20), Marime(ui))
            ' In percent mode 50 % of 60 x 20 gives 30 x 10; the invalid "5x" typed into the
            ' height first must not keep the later "50" from counting.
            Assert.Equal("30 x 10 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 f.optDimensiuneProcent.Checked = True
                                                                 f.txtLatime1.Text = "50"
                                                                 f.txtInaltime1.Text = "5x"
                                                                 f.txtInaltime1.Text = "50"
                                                             End Sub))
            Assert.Equal(New Size(30, 10), Marime(ui))
            ' Back in the dialog after another window, percent still counts from the original 30.
            Assert.Equal("15 x 10 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 f.txtLatime.Text = "60"
                                                                 ' Form.OnActivated is protected, so it is invoked by
                                                                 ' reflection to make the dialog act as if it had
                                                                 ' just regained focus; the 60 typed before it must
                                                                 ' not become the base of the percent.
                                                                 GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                                                                 f.optDimensiuneProcent.Checked = True
                                                                 ' 50 % of the image's width of 30 gives 15, while
                                                                 ' the height stays at 10.
                                                                 f.txtLatime1.Text = "50"
                                                             End Sub))
            ' With the aspect box on, a width of 90 scales the height by the same factor: 90 x 60
            ' keeps the 3 : 2 ratio of the 15 x 10 size from the step before.
            Assert.Equal("90 x 60 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 f.chkAspect.Checked = True
                                                                 f.txtLatime.Text = "90"
                                                             End Sub))
            Assert.Equal(New Size(90, 60), Marime(ui))
            Assert.Equal("Dimensiune: 90x60", ui.Main.StatusBarInfo.Text)
            ' After five resizes the image still holds only its four stripe colours, so resizing
            ' adds no blended colours.
            Assert.Equal(4, ui.Culori().Length)
        End Using
    End Sub

    <Fact>
    Sub UndoSiRedoTreatPaletaCaUnSingurPas()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            Redimensioneaza(ui, Sub(f) f.txtLatime.Text = "80")
            ' OK in frmPaleta applies the palette after the resize, giving two separate steps of
            ' history.
            ui.La(Of frmPaleta)(Sub(f) f.cmdOK.PerformClick())
            ui.Main.mnuPaleta.PerformClick()
            ' fire keeps the colours the palette produced, to compare once that step is redone.
            Dim fire = ui.Culori()
            ' A single undo must take back the whole palette change: the size stays 80 x 20 and
            ' the original four colours return.
            ui.Main.mnuUndo.PerformClick()
            Assert.Equal(New Size(80, 20), Marime(ui))
            Assert.Equal(Patru, ui.Culori())
            ' ToolBarButton4 is a second undo, this time from the toolbar, and it takes back the
            ' resize.
            Ui.Apasa(ui.Main.ToolBarButton4)
            Assert.Equal(New Size(40, 20), Marime(ui))
            ' Redo from the menu brings back only the resize; the palette stays undone until
            ' ToolBarButton5 redoes it.
            ui.Main.mnuRedo.PerformClick()
            Assert.Equal(New Size(80, 20), Marime(ui))
            Assert.Equal(Patru, ui.Culori())
            Ui.Apasa(ui.Main.ToolBarButton5)
            Assert.Equal(fire, ui.Culori())
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub

    <Fact>
    Sub SalvareaDaUnBmpCuAceiasiPixeli()
        ' A new GUID name in the temp folder, so the check can't pick up a file from an earlier
        ' run.
        Dim cale = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".bmp")
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            ui.Fisier(ui.Main.SaveDialog, cale)
            ' ToolBarButton2 writes the image to cale, the path given for SaveDialog.
            Ui.Apasa(ui.Main.ToolBarButton2)
        End Using
        ' The file is read only after the Using block has disposed of the UI.
        Using bmp As New Bitmap(cale)
            Assert.Equal(New Size(40, 20), bmp.Size)
            ' Column x lies in stripe x \ 10 (x * 4 \ 40 in Dungi), e.g. x = 25 gives Patru(2);
            ' row 7 is arbitrary because the stripes are vertical, and ToArgb compares colour
            ' values rather than Color identities.
            For x = 0 To 39
                Assert.Equal(Patru(x \ 10).ToArgb(), bmp.GetPixel(x, 7).ToArgb())
            Next
        End Using
    End Sub

    <Fact>
    Sub UnJpgDeschisCuFiltrulJpgSeDeschide()
        Using ui As New Ui
            ' FilterIndex 2 is set before the file is opened, so the JPEG is loaded with that
            ' filter chosen.
            ui.Main.OpenDialog.FilterIndex = 2
            ui.Deschide(Dungi(30, 10, Patru, Imaging.ImageFormat.Jpeg))
            Assert.Equal("Dimensiune: 30x10", ui.Main.StatusBarInfo.Text)
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub

    <Fact>
    Sub UnFisierTlaNerecunoscutNuDeschideNimic()
        Dim tla = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".tla")
        ' A file with the .tla extension that holds plain text rather than image data.
        IO.File.WriteAllText(tla, "nu este o imagine")
        Using ui As New Ui
            ui.Deschide(tla)
            ' Nothing is loaded, the edit menu stays off, and no message box appears.
            Assert.Null(ui.Main.ImageView.Image)
            Assert.False(ui.Main.mnuEdit.Enabled)
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub

    <Fact>
    Sub ReducereaCulorilorLasaCelMultNumarulCerut()
        ' Red values 0, 4, …, 252 keep all 64 colours distinct, and Dungi(64, 8) gives each colour
        ' exactly one column.
        Dim culori = Enumerable.Range(0, 64).Select(Function(i) Color.FromArgb(i * 4, 255 - i * 4, (i * 37) Mod 256)).ToArray()
        Using ui As New Ui
            ui.Deschide(Dungi(64, 8, culori))
            Assert.Equal("Numar culori = 64", ui.Main.StatusBarNumarCulori.Text)
            ui.La(Of frmParameters)(Sub(f)
                                        ' The property grid holds a ReducereCulori; its settings
                                        ' are changed before OK.
                                        Dim rc = CType(f.Grid.SelectedObject, ReducereCulori)
                                        rc.Culori = 8
                                        rc.ModReducere = Atalasoft.Imaging.ImageProcessing.DitheringMode.FloydSteinberg
                                        rc.EroareMaxima = 127
                                        f.cmdOK.PerformClick()
                                    End Sub)
            ui.Main.mnuReduceColors.PerformClick()
            Dim ramase = ui.Culori().Length
            ' Dithering may leave fewer colours than requested, so any count from 2 up to the
            ' requested 8 is accepted, and the status bar must match it.
            Assert.InRange(ramase, 2, 8)
            Assert.Equal("Numar culori = " & ramase, ui.Main.StatusBarNumarCulori.Text)
        End Using
    End Sub

    <Fact>
    Sub LuminozitateaMaiMareLuminreazaToateCulorile()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            ui.La(Of frmContrast)(Sub(f)
                                      f.hsbLuminozitate.Value = 40
                                      f.cmdOK.PerformClick()
                                  End Sub)
            ui.Main.mnuContrast.PerformClick()
            Dim dupa = ui.Culori()
            Assert.Equal(4, dupa.Length)
            ' The colours are compared index by index with Patru, and each one must be brighter
            ' than before.
            For i = 0 To 3
                Assert.True(dupa(i).GetBrightness() > Patru(i).GetBrightness(), dupa(i).ToString())
            Next
        End Using
    End Sub

    <Fact>
    Sub ZoomulMaresteImagineaSiLupa()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            ui.Main.menuImageZoom500.PerformClick()
            ' A 500 % zoom is a factor of 5, so the scroll area is 40 x 5 = 200 by 20 x 5 = 100;
            ' the magnifier must read 20.
            Assert.Equal(5.0, ui.Main.ImageView.Zoom)
            Assert.Equal(20.0, ui.Main.ImageView.Magnifier.Zoom)
            Assert.Equal(New Size(200, 100), ui.Main.ImageView.AutoScrollMinSize)
        End Using
    End Sub

    ''' <summary>Moves the mouse over pixel (x, y) of the viewer at 100 % and releases button there.</summary>
    Private Shared Sub Mouse(ui As Ui, x As Integer, y As Integer, buton As MouseButtons)
        Dim v = ui.Main.ImageView
        ' The image is centred in the client area, so its pixel x lies at ceiling((client width −
        ' image width) / 2 + x); for example, a client width of 300 and an image width of 40 give
        ' 130 + x.
        Dim px = CInt(Math.Ceiling((v.ClientSize.Width - v.Image.Width) / 2 + x)), py = CInt(Math.Ceiling((v.ClientSize.Height - v.Image.Height) / 2 + y))
        Dim ascuns = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' OnMouseMove comes first so the viewer registers the pointer over the pixel before the
        ' button is released; both methods are protected, hence reflection, and invoking Control's
        ' OnMouseUp still runs the viewer's override.
        v.GetType().GetMethod("OnMouseMove", ascuns).Invoke(v, {New MouseEventArgs(MouseButtons.None, 0, px, py, 0)})
        GetType(Control).GetMethod("OnMouseUp", ascuns).Invoke(v, {New MouseEventArgs(buton, 1, px, py, 0)})
    End Sub

    <Fact>
    Sub MouseulEditeazaPixeliDoarCuButonulEditApasat()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            ' Each press of ToolBarButton7 toggles the Edit mouse tool, so two presses return to
            ' the default tool.
            Ui.Apasa(ui.Main.ToolBarButton7)
            Assert.Equal(Atalasoft.Imaging.WinControls.MouseToolType.Edit, ui.Main.ImageView.MouseTool)
            Ui.Apasa(ui.Main.ToolBarButton7)
            Assert.Equal(Atalasoft.Imaging.WinControls.MouseToolType.MouseDefault, ui.Main.ImageView.MouseTool)
            Dim img = ui.Main.ImageView.Image
            ' With 10-column stripes, x = 35 lies in the last stripe and x = 2 in the first; their
            ' palette indices are kept for the checks below.
            Dim galben = img.GetPixelIndex(35, 5), rosu = img.GetPixelIndex(2, 5)
            Mouse(ui, 35, 5, MouseButtons.Right)
            Mouse(ui, 2, 5, MouseButtons.Left)
            ' While tbEdit is not pressed, a right click then a left click leave the pixel
            ' unchanged.
            Assert.Equal(rosu, img.GetPixelIndex(2, 5))
            Ui.Apasa(ui.Main.tbEdit)
            Mouse(ui, 35, 5, MouseButtons.Right)
            Mouse(ui, 2, 5, MouseButtons.Left)
            ' With tbEdit pressed, the right click at (35, 5) picks that pixel's index and the
            ' left click paints it onto (2, 5) only; the neighbour at (3, 5) keeps its
            ' first-stripe index.
            Assert.Equal(galben, img.GetPixelIndex(2, 5))
            Assert.Equal(rosu, img.GetPixelIndex(3, 5))
        End Using
    End Sub
End Class
