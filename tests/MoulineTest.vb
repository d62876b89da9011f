Imports GoblenDesigner

Public Class MoulineTest
    <Fact>
    Sub CautareaDaFirulCelMaiApropiatLaFiecareProducatorSiListaAnchor()
        Using ui As New Ui
            ui.La(Of frmMouline)(
                Sub(f)
                    f.txtRed.Text = "190"
                    f.txtGreen.Text = "40"
                    f.txtBlue.Text = "55"
                    f.cmdCauta.PerformClick()
                    ' Each label reads "code - name - R - G - B" for that maker's thread nearest
                    ' to 190, 40, 55.
                    Assert.Equal("46 - Red - 200 - 30 - 45", f.lblAnchor.Text)
                    Assert.Equal("8046 - Red - 190 - 35 - 50", f.lblCoates.Text)
                    Assert.Equal("321 - Red - 199 - 43 - 59", f.lblDMC.Text)
                    Assert.Equal("0210 - Red - 205 - 40 - 50", f.lblMadeira.Text)
                    ' The panel shows the matched thread's colour, not the typed one.
                    Assert.Equal(Color.FromArgb(199, 43, 59).ToArgb(), f.pnlDMC.BackColor.ToArgb())
                    f.txtGreen.Text = "256"
                    ' 256 is out of range, so the field resets to "0"; its message is the only one
                    ' expected at the end.
                    Assert.Equal("0", f.txtGreen.Text)
                    ui.La(Of frmAllMouline)(
                        Sub(t)
                            Assert.Equal(7, t.ListView1.Items.Count)
                            ' The full list has 7 entries, each shown without its code.
                            Assert.Equal("Red - 200 - 30 - 45", t.ListView1.Items(2).Text)
                            t.Close()
                        End Sub)
                    ' OnLinkClicked is protected, so it is invoked with Links(0) as a click on the
                    ' link would be.
                    GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.LinkLabel1, {New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0))})
                    f.Close()
                End Sub)
            ui.Main.mnuMouline.PerformClick()
            Assert.Equal({"Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!"}, ui.Mesaje)
        End Using
    End Sub
End Class
