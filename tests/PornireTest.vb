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
End Class
