Imports GoblenDesigner

Public Class PaletaTest
    Private Shared Function Culori(f As frmPaleta) As String()
        ' Joins each row's subitems with "|", e.g. "Rosu|321|199|43|59" for name, code, R, G, B.
        Return f.lvwCulori.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    Private Shared Function Palete(f As frmPaleta) As String()
        ' The palette combo holds DataRowView rows; NumePaleta is the name column.
        Return f.cboPaleta.Items.Cast(Of Data.DataRowView).Select(Function(r) CStr(r("NumePaleta"))).ToArray()
    End Function

    Private Shared Sub Culoare(ui As Ui, nume As String, cod As String, r As Integer, g As Integer, b As Integer)
        ' Fills the add-colour dialog and clicks OK; the caller then clicks the button that opens
        ' it.
        ui.La(Of frmAddColor)(Sub(d)
                                  d.txtCuloare.Text = nume
                                  d.txtCodFurnizor.Text = cod
                                  d.txtRed.Text = CStr(r)
                                  d.txtGreen.Text = CStr(g)
                                  d.txtBlue.Text = CStr(b)
                                  d.btnOK.PerformClick()
                              End Sub)
    End Sub

    ''' <summary>A new palette turns the colour buttons off until a colour is selected.</summary>
    <Fact>
    Sub PaleteleSiCuloriileSeAdaugaModificaSiStergInBazaDeDate()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            ui.La(Of frmPaleta)(
                Sub(f)
                    Assert.Contains("DMC de baza", Palete(f))
                    Assert.Contains("Rosu|321|199|43|59", Culori(f))
                    ui.La(Of frmAddPalete)(Sub(d) d.btnOK.PerformClick())
                    ' OK with an empty name gives the first of the expected messages.
                    f.btnPaletaNoua.PerformClick()
                    ui.La(Of frmAddPalete)(Sub(d)
                                               d.txtPaleta.Text = "Proba"
                                               d.btnOK.PerformClick()
                                           End Sub)
                    f.btnPaletaNoua.PerformClick()
                    ' The new palette is selected by its position in the name list.
                    f.cboPaleta.SelectedIndex = Array.IndexOf(Palete(f), "Proba")
                    Culoare(ui, "Mov", "552", 128, 0, 128)
                    f.btnCuloareNoua.PerformClick()
                    Assert.Equal({"Mov|552|128|0|128"}, Culori(f))
                    f.lvwCulori.Items(0).Selected = True
                    Culoare(ui, "Mov", "552", 128, 10, 129)
                    ' Changes the selected colour to 128, 10, 129 in place.
                    f.btnModificaCuloarea.PerformClick()
                    Culoare(ui, "Roz", "3716", 255, 190, 200)
                    f.btnCuloareNoua.PerformClick()
                    f.lvwCulori.Items(1).Selected = True
                    ' Deletes Roz, the second row, which adds no message.
                    f.btnStergeCuloare.PerformClick()
                    ' Cancel does not undo the database changes, as the reopened dialog shows.
                    f.cmdCancel.PerformClick()
                End Sub)
            ui.Main.mnuPaleta.PerformClick()
            ui.La(Of frmPaleta)(
                Sub(f)
                    f.cboPaleta.SelectedIndex = Array.IndexOf(Palete(f), "Proba")
                    Assert.Equal({"Mov|552|128|10|129"}, Culori(f))
                    f.btnStergePaleta.PerformClick()
                    f.cmdCancel.PerformClick()
                End Sub)
            ui.Main.mnuPaleta.PerformClick()
            ui.La(Of frmPaleta)(
                Sub(f)
                    Assert.DoesNotContain("Proba", Palete(f))
                    f.cmdCancel.PerformClick()
                End Sub)
            ui.Main.mnuPaleta.PerformClick()
            ' The messages in order; deleting a colour or palette adds none.
            Assert.Equal({"Nu ati introdus numele paletei!", "Culoarea a fost introdusa", "Culoarea a fost modificata", "Culoarea a fost introdusa"}, ui.Mesaje)
        End Using
    End Sub

    ''' <summary>The first palette of a database left with none gets its colours.</summary>
    <Fact>
    Sub PrimaPaletaDintrOBazaFaraPaletePrimesteCulori()
        Dim mdb = IO.Path.Combine(Application.StartupPath, "mouline.mdb")
        ' The database file is saved whole and written back in Finally, since this test deletes
        ' every palette.
        Dim baza = IO.File.ReadAllBytes(mdb)
        Try
            Using ui As New Ui
                ui.La(Of frmPaleta)(Sub(f)
                                        ' Deletes palettes until the delete button turns off.
                                        While f.btnStergePaleta.Enabled
                                            f.btnStergePaleta.PerformClick()
                                        End While
                                        f.cmdCancel.PerformClick()
                                    End Sub)
                ui.Main.mnuPaleta.PerformClick()
                ui.La(Of frmPaleta)(
                    Sub(f)
                        Assert.Empty(Palete(f))
                        ui.La(Of frmAddPalete)(Sub(d)
                                                   d.txtPaleta.Text = "Prima"
                                                   d.btnOK.PerformClick()
                                               End Sub)
                        f.btnPaletaNoua.PerformClick()
                        Culoare(ui, "Mov", "552", 128, 0, 128)
                        f.btnCuloareNoua.PerformClick()
                        Assert.Equal({"Mov|552|128|0|128"}, Culori(f))
                        f.cmdCancel.PerformClick()
                    End Sub)
                ui.Main.mnuPaleta.PerformClick()
            End Using
        Finally
            IO.File.WriteAllBytes(mdb, baza)
        End Try
    End Sub

    Private Shared Function Argb(culori As IEnumerable(Of Color)) As Integer()
        ' Sorted ARGB values make the comparison ignore colour order.
        Return culori.Select(Function(c) c.ToArgb()).OrderBy(Function(c) c).ToArray()
    End Function

    <Fact>
    Sub AplicaPaletaDaFireleCeleMaiApropiateSiSeAnuleazaIntrUnPas()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            ui.La(Of frmPaleta)(Sub(f) f.cmdOK.PerformClick())
            ui.Main.mnuPaleta.PerformClick()
            Assert.Equal("Paleta: DMC de baza", ui.Main.StatusBarPaleta.Text)
            ' OK with the default palette maps each stripe to its nearest thread.
            Assert.Equal(Argb({Color.FromArgb(199, 43, 59), Color.FromArgb(5, 101, 23), Color.FromArgb(19, 71, 125), Color.FromArgb(255, 214, 0)}), Argb(ui.Culori()))
            ' A single undo restores all four original colours.
            ui.Main.mnuUndo.PerformClick()
            Assert.Equal(Argb(Patru), Argb(ui.Culori()))
        End Using
    End Sub

    ''' <summary>
    ''' Only the threads left checked count: with none the image keeps its colours; a single one far
    ''' from every colour of the image still takes all of them.
    ''' </summary>
    <Fact>
    Sub AplicaPaletaCuFireleBifate()
        Dim culori = {Color.FromArgb(0, 0, 0), Color.FromArgb(0, 0, 60)}
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, culori))
            For Each bifat In {"", "Alb"}
                ui.La(Of frmPaleta)(Sub(f)
                                        For Each i As ListViewItem In f.lvwCulori.Items
                                            ' The first = assigns and the second compares, so only
                                            ' items whose text equals bifat stay checked; with ""
                                            ' the image keeps its colours.
                                            i.Checked = i.Text = bifat
                                        Next
                                        f.cmdOK.PerformClick()
                                    End Sub)
                ui.Main.mnuPaleta.PerformClick()
                Assert.Equal(If(bifat = "", Argb(culori), Argb({Color.White})), Argb(ui.Culori()))
            Next
        End Using
    End Sub

    ''' <summary>The thread equals a colour already in the image, so the two become one.</summary>
    <Fact>
    Sub InlocuireCuloarePuneFirulAlesInLoculCuloriiAlese()
        Dim culori = {Patru(0), Patru(1), Color.FromArgb(0, 0, 0), Patru(3)}
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, culori))
            ui.La(Of frmReplace)(
                Sub(f)
                    ' One picture box for each image colour.
                    Assert.Equal(Argb(culori), Argb(f.Panel1.Controls.Cast(Of PictureBox).Select(Function(p) p.BackColor)))
                    Ui.Clic(f.Panel1.Controls.Cast(Of PictureBox).First(Function(p) p.BackColor.ToArgb() = Patru(1).ToArgb()))
                    f.lvwCulori.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Negru").Selected = True
                    f.btnOK.PerformClick()
                End Sub)
            ui.Main.mnuReplaceColors.PerformClick()
            ' Color.Black has the same ToArgb as FromArgb(0, 0, 0), so the replaced stripe merges
            ' with the black one, leaving three colours.
            Assert.Equal(Argb({Patru(0), Color.Black, Patru(3)}), Argb(ui.Culori()))
            Assert.Equal("Numar culori = 3", ui.Main.StatusBarNumarCulori.Text)
        End Using
    End Sub
End Class
