Imports GoblenDesigner

Public Class EditareTest
    Private Shared Function Marime(ui As Ui) As Size
        Return New Size(ui.Main.ImageView.Image.Width, ui.Main.ImageView.Image.Height)
    End Function

    ''' <summary>Editare > Redimensionare, where pas fills the dialog; gives what the dialog showed as the new size.</summary>
    Private Shared Function Redimensioneaza(ui As Ui, pas As Action(Of frmRedim)) As String
        Dim aratat As String = Nothing
        ui.La(Of frmRedim)(Sub(f)
                               pas(f)
                               aratat = f.txtDimensiuneNoua.Text
                               f.cmdOK.PerformClick()
                           End Sub)
        ui.Main.mnuResize.PerformClick()
        Return aratat
    End Function

    <Fact>
    Sub RedimensionareaDaImaginiiMarimeaAratataDeDialog()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            Assert.Equal("40 x 20 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 End Sub))
            Assert.Equal(New Size(40, 20), Marime(ui))
            Assert.Equal("60 x 20 pixeli", Redimensioneaza(ui, Sub(f) f.txtLatime.Text = "60"))
            Assert.Equal(New Size(60, 20), Marime(ui))
            Assert.Equal("30 x 10 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 f.optDimensiuneProcent.Checked = True
                                                                 f.txtLatime1.Text = "50"
                                                                 f.txtInaltime1.Text = "5x"
                                                                 f.txtInaltime1.Text = "50"
                                                             End Sub))
            Assert.Equal(New Size(30, 10), Marime(ui))
            Assert.Equal("90 x 30 pixeli", Redimensioneaza(ui, Sub(f)
                                                                 f.chkAspect.Checked = True
                                                                 f.txtLatime.Text = "90"
                                                             End Sub))
            Assert.Equal(New Size(90, 30), Marime(ui))
            Assert.Equal("Dimensiune: 90x30", ui.Main.StatusBarInfo.Text)
            Assert.Equal(4, ui.Culori().Length)
        End Using
    End Sub

    <Fact>
    Sub UndoSiRedoTreatPaletaCaUnSingurPas()
        Using ui As New Ui
            ui.Deschide(Dungi(40, 20, Patru))
            Redimensioneaza(ui, Sub(f) f.txtLatime.Text = "80")
            ui.La(Of frmPaleta)(Sub(f) f.cmdOK.PerformClick())
            ui.Main.mnuPaleta.PerformClick()
            Dim fire = ui.Culori()
            ui.Main.mnuUndo.PerformClick()
            Assert.Equal(New Size(80, 20), Marime(ui))
            Assert.Equal(Patru, ui.Culori())
            Ui.Apasa(ui.Main.ToolBarButton4)
            Assert.Equal(New Size(40, 20), Marime(ui))
            ui.Main.mnuRedo.PerformClick()
            Assert.Equal(New Size(80, 20), Marime(ui))
            Assert.Equal(Patru, ui.Culori())
            Ui.Apasa(ui.Main.ToolBarButton5)
            Assert.Equal(fire, ui.Culori())
            Assert.Empty(ui.Mesaje)
        End Using
    End Sub
End Class
