''' <summary>
''' Tests program start-up three ways: the main form opened in-process through Ui with an image
''' loaded, the built executable run under mono and closed by real mouse clicks, and the help menu
''' handing its CHM file to the viewer named in MONO_HELP_VIEWER. Ruleaza starts each outside
''' command, and Ui's Dispose raises any dialog errors at the end of each Using block.
''' </summary>
Public Class PornireTest
    <Fact>
    Sub FereastraSeDeschideCuMeniurileSiImagineaDeschisaDaDimensiuneaSiCulorile()
        Using ui As New Ui
            Assert.Equal("Goblen Designer 2.2", ui.Main.Text)
            Assert.Equal({"Fisier", "Editare", "Goblen", "Ajutor"}, ui.Main.Menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
            ui.Deschide(Dungi(120, 80, Patru))
            Assert.Equal("Dimensiune: 120x80", ui.Main.StatusBarInfo.Text)
            Assert.Equal("Numar culori = 4", ui.Main.StatusBarNumarCulori.Text)
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub

    ''' <summary>
    ''' Starts the command without the shell, from the program's folder, with its output redirected;
    ''' each caller decides whether and how long to wait.
    ''' </summary>
    Private Shared Function Ruleaza(program As String, argumente As String) As Process
        Return Process.Start(New ProcessStartInfo(program, argumente) With {.UseShellExecute = False, .WorkingDirectory = Application.StartupPath, .RedirectStandardOutput = True, .RedirectStandardError = True})
    End Function

    ''' <summary>The program as a user starts it, closed by mouse clicks on Fisier and Iesire.</summary>
    <Fact>
    Sub IesireInchideProgramul()
        Using program = Ruleaza("mono", "GoblenDesigner.exe")
            Ruleaza("xdotool", "search --sync --name ""Goblen Designer 2.2""").WaitForExit(30000)
            ' The extra pause lets the menu bar finish drawing before the clicks land.
            Threading.Thread.Sleep(2000)
            ' The two points are relative to the window and clicked in order: Fisier, then Iesire
            ' in the menu that opens.
            Ruleaza("sh", "-c ""w=$(xdotool search --name 'Goblen Designer 2.2' | head -1); for p in '15 8' '40 125'; do xdotool mousemove --window $w $p; sleep 0.5; xdotool click 1; sleep 1; done""").WaitForExit(10000)
            Dim iesit = program.WaitForExit(20000)
            ' A program still running after 20 seconds is killed so it does not outlive the test.
            If Not iesit Then program.Kill()
            Assert.True(iesit)
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

    <Fact>
    Sub AjutorulDaVizualizatoruluiFisierulChmDeLangaProgram()
        Dim jurnal = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' The script writes its first argument, the file the program asks to show, into jurnal.
        IO.File.WriteAllText(jurnal & ".sh", "#!/bin/sh" & vbLf & "echo ""$1"" > " & jurnal & vbLf)
        Ruleaza("chmod", "+x " & jurnal & ".sh").WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", jurnal & ".sh")
        Using ui As New Ui
            ui.Main.MenuItem17.PerformClick()
        End Using
        Dim t0 = Date.Now
        ' The viewer starts without being waited on, so the test polls up to 10 seconds for its
        ' output.
        While Not IO.File.Exists(jurnal) AndAlso (Date.Now - t0).TotalSeconds < 10
            Threading.Thread.Sleep(100)
        End While
        Dim chm = IO.File.ReadAllText(jurnal).Trim()
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "goblendesigner.chm"), chm)
        ' A CHM file starts with the four bytes ITSF.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(chm), 0, 4))
        ' xchm renders a page named .html; one named .htm it shows as its source.
        Assert.Contains("/index.html", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(chm)))
    End Sub
End Class
