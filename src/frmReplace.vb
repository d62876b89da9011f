''' <summary>
''' Reads palettes from the Access database file in the application folder into a combo box, then
''' fills a checked list view with the selected palette's colours: name, supplier code and red,
''' green and blue values. Both result sets share the dsPaleta dataset, as tables "Paleta" and
''' "Culori". Selecting a colour row paints lblCuloare with that colour, and picbox_Click copies a
''' picture box's colour and tag onto lblCuloareVeche.
''' </summary>
Public Class frmReplace

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Dim ConnectionString As String
    Private dsPaleta As New DataSet()
    Public daPaleta As System.Data.OleDb.OleDbDataAdapter
    Public adapter As System.Data.OleDb.OleDbDataAdapter

    Private Sub frmReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The database path is built from the startup folder, so mouline.mdb must sit beside
            ' the executable.
            ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source='" & System.Windows.Forms.Application.StartupPath & "\mouline.mdb'"
            daPaleta = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM tblPaleta", ConnectionString)
            daPaleta.Fill(dsPaleta, "Paleta")

            cboPaleta.DataSource = dsPaleta.Tables("Paleta")
            cboPaleta.DisplayMember = "NumePaleta"
            cboPaleta.ValueMember = "IDPaleta"

            ' SelectedValue is Nothing when tblPaleta has no rows, and then no colours are loaded.
            If Not cboPaleta.SelectedValue Is Nothing Then
                adapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM tblCulori where IDpaleta = ?", ConnectionString)
                ' OleDb binds "?" placeholders by position, not by name, so this single value
                ' fills the one placeholder.
                adapter.SelectCommand.Parameters.AddWithValue("IDpaleta", cboPaleta.SelectedValue)
                ' This fill creates the "Culori" table that PopuleazalvwCulori clears first; the
                ' table is empty again and refilled there.
                adapter.Fill(dsPaleta, "Culori")
                PopuleazalvwCulori()
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    Private Sub PopuleazalvwCulori()
        Dim row As DataRow
        Dim item As ListViewItem
        Dim subItem As ListViewItem.ListViewSubItem
        ' Table name lookup in a DataSet ignores case here, so "culori" finds the "Culori" table.
        dsPaleta.Tables("culori").Clear()
        adapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM tblCulori where IDpaleta = ?", ConnectionString)
        adapter.SelectCommand.Parameters.AddWithValue("IDpaleta", cboPaleta.SelectedValue)
        adapter.Fill(dsPaleta, "Culori")
        lvwCulori.Items.Clear()
        If Not dsPaleta Is Nothing Then
            For Each row In dsPaleta.Tables("Culori").Rows
                item = New ListViewItem
                item.Tag = row.Item("IDCuloare")
                item.Checked = True
                subItem = New ListViewItem.ListViewSubItem
                item.Text = row.Item("Nume")
                ' Appending "" turns a DBNull field into an empty string instead of failing.
                subItem.Text = row.Item("CodFurnizor") & ""
                item.SubItems.Add(subItem)
                subItem = New ListViewItem.ListViewSubItem
                subItem.Text = row.Item("Red") & ""
                item.SubItems.Add(subItem)
                subItem = New ListViewItem.ListViewSubItem
                subItem.Text = row.Item("Green") & ""
                item.SubItems.Add(subItem)
                subItem = New ListViewItem.ListViewSubItem
                subItem.Text = row.Item("Blue") & ""
                item.SubItems.Add(subItem)
                lvwCulori.Items.Add(item)
            Next
        End If
    End Sub

    Private Sub lvwCulori_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCulori.SelectedIndexChanged
        If lvwCulori.SelectedItems.Count > 0 Then
            ' SubItems(0) is the item text (Nume), so indexes 2 to 4 hold Red, Green and Blue; for
            ' example "255", "128" and "0" give an orange colour. Any value outside 0 to 255
            ' throws.
            Me.lblCuloare.BackColor = Drawing.Color.FromArgb(lvwCulori.SelectedItems(0).SubItems(2).Text, lvwCulori.SelectedItems(0).SubItems(3).Text, lvwCulori.SelectedItems(0).SubItems(4).Text)
        End If
    End Sub

    Public Sub picbox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim picbox As PictureBox
        Try
            ' A sender that is not a PictureBox throws here, and the Catch block shows the error.
            picbox = sender
            lblCuloareVeche.BackColor = picbox.BackColor
            lblCuloareVeche.Tag = picbox.Tag
        Catch ex As Exception
            MsgBox("Error on picboxClick")
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
