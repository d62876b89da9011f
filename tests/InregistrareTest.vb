Imports GoblenDesigner
Imports Microsoft.Win32

Public Class InregistrareTest
    Private Shared Sub InDemo(ui As Ui)
        ' The sDemo field must read "DEMONSTRATIV", the register menu must show, and contrast,
        ' thread search and save must stay off.
        Assert.Equal("DEMONSTRATIV", Ui.Camp(ui.Main, "sDemo"))
        Assert.True(ui.Main.mnuRegister.Visible)
        Assert.False(ui.Main.mnuContrast.Enabled)
        Assert.False(ui.Main.mnuMouline.Enabled)
        Assert.False(ui.Main.mnuSave.Enabled)
    End Sub

    <Fact>
    Sub FaraSerialInRegistruPornesteInDemo()
        ' DeleteValue with False doesn't throw when no serial is stored, so each run starts
        ' without one; CreateSubKey opens or creates the key.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Goblen Designer").DeleteValue("serial", False)
        Using ui As New Ui
            InDemo(ui)
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub

    <Fact>
    Sub UnCodGresitSauGolEsteRefuzatSiCopiaRamaneInDemo()
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Goblen Designer").DeleteValue("serial", False)
        Using ui As New Ui
            ' A wrong code in letter groups and an empty code must each be refused.
            For Each cod In {"ABCDE-FGHIJ-KLMNO-PQRST", ""}
                ui.La(Of frmReg)(Sub(f)
                                     ' The serial field shows four groups of digits joined by
                                     ' hyphens.
                                     Assert.Matches("^\d+-\d+-\d+-\d+$", f.txtSerie.Text)
                                     f.txtCod.Text = cod
                                     f.btnOK.PerformClick()
                                 End Sub)
                ui.Main.mnuRegister.PerformClick()
            Next
            Assert.Equal({"Codul de inregistrare este gresit!", "Codul de inregistrare este gresit!"}, ui.Mesaje)
            InDemo(ui)
            ' A refused code writes no serial back to the registry.
            Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Goblen Designer").GetValue("serial"))
        End Using
    End Sub

    ''' <summary>Where no disk gives a serial, the check reads this machine's id, never a one-character serial.</summary>
    <Fact>
    Sub FaraSerialDeDiscSeriaEsteIdulMasinii()
        ' Trim drops surrounding whitespace, so only the id itself is compared.
        Assert.Equal(IO.File.ReadAllText("/etc/machine-id").Trim(), New DriveInfo(99).SerialNumber)
    End Sub

    <Fact>
    Sub DespreArataNumeleSiVersiunea()
        Using ui As New Ui
            ui.La(Of frmAbout)(Sub(f)
                                   Assert.Equal(ui.Main.Text, f.lblTitlu.Text)
                                   f.btnOK.PerformClick()
                               End Sub)
            ui.Main.MenuItem20.PerformClick()
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub
End Class
