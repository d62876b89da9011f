Imports GoblenDesigner

Public Class GoblenTest
    ''' <summary>
    ''' Folder under the program's startup path where the print pages appear as JPEG files; Pagini
    ''' sorts their names so the checks don't depend on directory order.
    ''' </summary>
    Private Shared ReadOnly Temp As String = IO.Path.Combine(Application.StartupPath, "temp")

    Private Shared Function Pagini() As String()
        Return IO.Directory.GetFiles(Temp).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    Private Shared Function Pagina(nume As String) As Bitmap
        Using img As New Bitmap(IO.Path.Combine(Temp, nume))
            ' The page is copied into a new Bitmap and the one opened from the file is disposed,
            ' because a Bitmap loaded from a file keeps that file locked and the next print could
            ' not overwrite it.
            Return New Bitmap(img)
        End Using
    End Function

    ''' <summary>JPEG pages keep colours only roughly.</summary>
    Private Shared Sub Aproape(asteptat As Color, culoare As Color)
        ' Sums the absolute differences over R, G and B and requires less than 60; CInt makes each
        ' Byte an Integer so that a negative difference doesn't overflow.
        Assert.True(Math.Abs(CInt(asteptat.R) - culoare.R) + Math.Abs(CInt(asteptat.G) - culoare.G) + Math.Abs(CInt(asteptat.B) - culoare.B) < 60, asteptat.ToString() & " / " & culoare.ToString())
    End Sub

    ''' <summary>Fisier > Tiparire (or Tiparire color) and a look at the preview, which pas closes.</summary>
    Private Shared Sub Tipareste(ui As Ui, meniu As MenuItem, Optional pas As Action(Of frmPreview) = Nothing)
        ui.La(Of frmPreview)(Sub(f)
                                 ' pas runs first, then the preview is closed so that the menu
                                 ' click can return.
                                 If pas IsNot Nothing Then pas(f)
                                 f.Close()
                             End Sub)
        meniu.PerformClick()
    End Sub

    ''' <summary>Waits until the CUPS PDF printer has written the next job; gives the sizes of its pages.</summary>
    Private Shared Function PaginiTiparite(pdf As String, tiparite As Integer) As String()
        Dim t0 = Date.Now
        Dim document = ""
        ' Polls every 200 ms until the text ends in %%EOF or 30 seconds have passed.
        While Not document.TrimEnd().EndsWith("%%EOF") AndAlso (Date.Now - t0).TotalSeconds < 30
            Threading.Thread.Sleep(200)
            ' The newest file by write time is read only once the folder holds more than tiparite
            ' files; ASCII is enough because only the PDF markers are searched.
            If IO.Directory.GetFiles(pdf).Length > tiparite Then document = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(IO.Directory.GetFiles(pdf).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()))
        End While
        ' [^s] keeps "/Pages" from being counted, so each page must carry exactly one image.
        Assert.Equal(Text.RegularExpressions.Regex.Matches(document, "/Type\s*/Page[^s]").Count, Text.RegularExpressions.Regex.Matches(document, "/Subtype\s*/Image").Count)
        ' Each "/MediaBox [0 0 W H]" becomes "WxH"; if the wait timed out, document is still empty
        ' and the array has no entries.
        Return Text.RegularExpressions.Regex.Matches(document, "/MediaBox \[0 0 (\d+) (\d+)\]").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value & "x" & m.Groups(2).Value).ToArray()
    End Function

    Private Shared Function DosarPdf() As String
        ' CreateDirectory returns the existing folder or creates it, so the path is always usable.
        Return IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")).FullName
    End Function

    ''' <summary>41 colours: the legend takes 40 on its first page and the 41st on a second.</summary>
    <Fact>
    Sub TiparireaDaPaginileSiLegendaSiPrevizualizareaLeRasfoiesteTipaesteSiExporta()
        ' Red values 0, 6, …, 240 make the 41 colours distinct.
        Dim culori = Enumerable.Range(0, 41).Select(Function(i) Color.FromArgb(i * 6, 250 - i * 6, (i * 37) Mod 256)).ToArray()
        Dim export = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim pdf = DosarPdf()
        ' The file count before printing lets PaginiTiparite tell new jobs from old ones.
        Dim tiparite = IO.Directory.GetFiles(pdf).Length
        Using ui As New Ui
            ' 123 columns over 41 colours gives stripes of 123 \ 41 = 3 columns.
            ui.Deschide(Dungi(123, 80, culori))
            Tipareste(ui, ui.Main.mnuPrint,
                Sub(f)
                    ' Two legend pages and three chart pages for the 123 x 80 chart.
                    Assert.Equal({"l1.jpg", "l2.jpg", "p1.jpg", "p2.jpg", "p3.jpg"}, Pagini())
                    Assert.Equal(New Size(672, 950), f.pcbPreview.Image.Size)
                    For i = 1 To 5
                        Ui.Apasa(f.ToolBarButton2)
                    Next
                    ' Five presses forward must leave index at 5, and two presses back must bring
                    ' it to 3.
                    Assert.Equal(5, Ui.Camp(f, "index"))
                    Ui.Apasa(f.ToolBarButton1)
                    Ui.Apasa(f.ToolBarButton1)
                    Assert.Equal(3, Ui.Camp(f, "index"))
                    ui.Dosar(CType(Ui.Camp(f, "folderBrowserDialog1"), FolderBrowserDialog), export)
                    ' ToolBarButton4 exports the pages to the chosen folder; ToolBarButton3,
                    ' pressed twice, sends two prints.
                    Ui.Apasa(f.ToolBarButton4)
                    Ui.Apasa(f.ToolBarButton3)
                    Ui.Apasa(f.ToolBarButton3)
                End Sub)
            Dim colors = CType(Ui.Camp(ui.Main, "colors"), Integer(,))
            Using l1 = Pagina("l1.jpg"), l2 = Pagina("l2.jpg")
                For j = 0 To 39
                    ' Each colour covers 3 columns × 80 rows = 240 stitches, and its legend swatch
                    ' sits at y = 57 + 20 × j.
                    Assert.Equal(3 * 80, colors(2, j))
                    Aproape(culori(j), l1.GetPixel(65, 57 + 20 * j))
                Next
                Aproape(culori(40), l2.GetPixel(65, 57))
                ' The second legend page has only the 41st row; the row below it stays white.
                Aproape(Color.White, l2.GetPixel(65, 77))
            End Using
            Assert.DoesNotContain("A aparut o eroare la listare!", ui.Mesaje)
        End Using
        Assert.Equal({"l1.jpg", "l2.jpg", "p1.jpg", "p2.jpg", "p3.jpg"}, IO.Directory.GetFiles(export).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f))
        ' The second of the two prints.
        Dim tiparit = PaginiTiparite(pdf, tiparite + 1)
        Assert.Equal(5, tiparit.Length)
        ' A4 is 595 x 842 points; one unit of rounding either way is accepted.
        Assert.All(tiparit, Sub(m) Assert.Matches("59[45]x84[12]", m))
    End Sub

    <Fact>
    Sub TiparireaColorDaPatrateInCuloriileImaginiiFaraLegendaSiLeTipareste()
        Dim pdf = DosarPdf()
        Dim tiparite = IO.Directory.GetFiles(pdf).Length
        Using ui As New Ui
            ' 120 x 80 in four colours gives stripes of 30 columns, and x = 39 and x = 312 on row
            ' 44 must fall in the first and second stripes.
            ui.Deschide(Dungi(120, 80, Patru))
            Tipareste(ui, ui.Main.mnuPrintColor,
                Sub(f)
                    Assert.Equal(0, f.NrPaginiLegenda)
                    Ui.Apasa(f.ToolBarButton3)
                End Sub)
            Assert.Equal({"p1.jpg", "p2.jpg"}, Pagini())
            Using p1 = Pagina("p1.jpg")
                Aproape(Patru(0), p1.GetPixel(39, 44))
                Aproape(Patru(1), p1.GetPixel(312, 44))
            End Using
            Assert.DoesNotContain("A aparut o eroare la listare!", ui.Mesaje)
        End Using
        ' Only one print is sent here, so the wait starts from the current file count.
        Assert.Equal(2, PaginiTiparite(pdf, tiparite).Length)
    End Sub

    <Fact>
    Sub OptiunileSchimbaPaginileUrmatoareiDiagrameSiRenuntaLePastreaza()
        Using ui As New Ui
            ui.Deschide(Dungi(100, 80, Patru))
            Tipareste(ui, ui.Main.mnuPrint)
            ' With the default settings, a 100 x 80 chart takes one legend page and two chart
            ' pages.
            Assert.Equal({"l1.jpg", "p1.jpg", "p2.jpg"}, Pagini())
            ui.La(Of frmParameters)(Sub(f)
                                        Dim s = CType(f.Grid.SelectedObject, settingsParameters)
                                        s.FormatPagina = enumFormatPagina.A3
                                        s.OrientarePagina = enumOrientarePagina.Peisaj
                                        s.Stanga = 100
                                        s.Dreapta = 100
                                        f.cmdOK.PerformClick()
                                    End Sub)
            ' ToolBarButton6 opens the parameters dialog, where A3 landscape and margins of 100
            ' are set.
            Ui.Apasa(ui.Main.ToolBarButton6)
            ui.La(Of frmParameters)(Sub(f)
                                        CType(f.Grid.SelectedObject, settingsParameters).FormatPagina = enumFormatPagina.A4
                                        f.cmdCancel.PerformClick()
                                    End Sub)
            ' The change to A4 is cancelled, so the A3 setting must survive.
            ui.Main.mnuSettings.PerformClick()
            Tipareste(ui, ui.Main.mnuPrint)
            Assert.Equal({"l1.jpg", "p1.jpg"}, Pagini())
            Using p1 = Pagina("p1.jpg")
                ' The chart now fits on one page: 1344 = 2 × 672, twice the width of the A4
                ' preview at the same height of 950.
                Assert.Equal(New Size(1344, 950), p1.Size)
            End Using
        End Using
    End Sub

    Private Shared Function Centru(c As Control) As String
        ' The centre in screen coordinates, written as "X Y" for xdotool's mousemove.
        Dim p = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        Return p.X & " " & p.Y
    End Function

    ''' <summary>
    ''' Symbol 6 is drawn black here (the art is blank) and dragged with the mouse onto the first
    ''' colour; the chart and the legend then draw it for that colour, with the colour's own name.
    ''' A drag from the symbol panel between the symbols gives the second colour the first symbol.
    ''' </summary>
    <Fact>
    Sub SimbolulTrasPesteOCuloareEsteCelDinDiagramaSiLegenda()
        Dim simb6 = IO.Path.Combine(Application.StartupPath, "simb", "6.bmp")
        Using bmp As New Bitmap(10, 10)
            Graphics.FromImage(bmp).Clear(Color.Black)
            ' A black 10 x 10 bitmap overwrites simb/6.bmp; the Finally block copies 1.bmp back
            ' over it.
            bmp.Save(simb6, Imaging.ImageFormat.Bmp)
        End Using
        Try
            Using ui As New Ui
                ui.Deschide(Dungi(120, 80, Patru))
                Tipareste(ui, ui.Main.mnuPrint)
                ' The chart is printed first so that l1.jpg exists and Rand0 can record the first
                ' colour's legend text before the change.
                Dim randul0 = Rand0()
                ui.La(Of frmSimb)(
                    Sub(f)
                        ' One box per image colour in Panel1 and 256 symbols in Panel2.
                        Assert.Equal(4, f.Panel1.Controls.Count)
                        Assert.Equal(256, f.Panel2.Controls.Count)
                        ' Point (8, 16) of Panel2 lies between symbols, where the first drag
                        ' starts.
                        Dim gol = f.Panel2.PointToScreen(New Point(8, 16))
                        ' Process.Start returns at once, so the callback ends; after 1 s the shell
                        ' moves the real mouse: a drag from the gap to PicCulori1, a drag from
                        ' Pic5 to PicCulori0, then a click on Button1.
                        Process.Start("sh", "-c ""sleep 1; xdotool " & Trage(gol.X & " " & gol.Y, Centru(f.Panel1.Controls("PicCulori1"))) & Trage(Centru(f.Panel2.Controls("Pic5")), Centru(f.Panel1.Controls("PicCulori0"))) & "mousemove " & Centru(f.Button1) & " sleep 0.3 click 1""")
                    End Sub)
                ui.Main.mnuSimboluri.PerformClick()
                ' The drag from the gap leaves 0 in colors(1, 1).
                Assert.Equal(0, CType(Ui.Camp(ui.Main, "colors"), Integer(,))(1, 1))
                Tipareste(ui, ui.Main.mnuPrint)
                Using p1 = Pagina("p1.jpg"), legenda = Pagina("l1.jpg")
                    ' The first colour's cell prints dark with the black symbol, the second
                    ' colour's cell stays light, and the legend swatch is dark.
                    Assert.True(p1.GetPixel(36, 46).GetBrightness() < 0.3)
                    Assert.True(p1.GetPixel(369, 46).GetBrightness() > 0.7)
                    Assert.True(legenda.GetPixel(24, 54).GetBrightness() < 0.3)
                End Using
                ' The first colour's legend text must be unchanged pixel for pixel.
                Assert.Equal(randul0, Rand0())
                ui.La(Of frmSimb)(Sub(f) f.Close())
                ' The dialog is opened again and closed without Button1; after that, the first
                ' colour's cell prints light again.
                ui.Main.mnuSimboluri.PerformClick()
                Tipareste(ui, ui.Main.mnuPrint)
                Using p1 = Pagina("p1.jpg")
                    Assert.True(p1.GetPixel(36, 46).GetBrightness() > 0.7)
                End Using
            End Using
        Finally
            IO.File.Copy(IO.Path.Combine(Application.StartupPath, "simb", "1.bmp"), simb6, True)
        End Try
    End Sub

    ''' <summary>xdotool's steps of a mouse drag from one screen point to another.</summary>
    Private Shared Function Trage(de As String, la As String) As String
        ' After mousedown the pointer first moves 20 pixels left so that the drag begins before
        ' heading for the target; "--" keeps -20 from being read as an option, and the sleeps pace
        ' each step.
        Return "mousemove " & de & " sleep 0.3 mousedown 1 sleep 0.3 mousemove_relative -- -20 0 sleep 0.3 mousemove " & la & " sleep 0.5 mouseup 1 sleep 1 "
    End Function

    ''' <summary>The legend text of the first colour: stitch count, code and name.</summary>
    Private Shared Function Rand0() As Integer()
        Using legenda = Pagina("l1.jpg")
            ' Range(100, 200) covers x from 100 to 299 along row 57, the first legend row.
            Return Enumerable.Range(100, 200).Select(Function(x) legenda.GetPixel(x, 57).ToArgb()).ToArray()
        End Using
    End Function
End Class
