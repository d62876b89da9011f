' Lets the user keep named palettes and their colours in the mouline.mdb Access database in the
' application's startup folder. Palettes are read once into the "Paleta" table of dsPaleta, bound
' to the combo box and saved back through daPaleta, whose RowUpdated handler copies each new
' autonumber ID into the inserted row. Colours of the selected palette are re-read into the
' "Culori" table by PopuleazalvwCulori and shown in the list view. Adding, changing and deleting a
' colour run their own SQL commands on a fresh connection rather than going through the data set.
Imports System.Data.OleDb
Partial Public Class frmPaleta
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Built in Load and used by both adapters; the colour buttons build the same string again for
    ''' their own connections.
    ''' </summary>
    Dim ConnectionString As String

    ''' <summary>
    ''' Holds "Paleta", bound to the combo box, and "Culori", refilled with the colours of the
    ''' selected palette.
    ''' </summary>
    Dim dsPaleta As New DataSet
    ''' <summary>
    ''' Reads and saves tblPaleta; its command builder supplies the insert and delete commands that
    ''' Update runs.
    ''' </summary>
    Public daPaleta As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Replaced by a new adapter each time the colours are re-read; the colour buttons build on it,
    ''' so it must exist before they run.
    ''' </summary>
    Public adapter As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Generates daPaleta's write commands from its SELECT, which needs tblPaleta to have a primary
    ''' key for deletes.
    ''' </summary>
    Dim cmdbpaleta As OleDb.OleDbCommandBuilder
    Dim dr As DataRow

    ''' <summary>
    ''' Any failure while opening or reading the database is shown in a message box, leaving the
    ''' form with whatever was bound before the error.
    ''' </summary>
    Private Sub frmPaleta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source='" & System.Windows.Forms.Application.StartupPath & "\mouline.mdb'"

            daPaleta = New OleDb.OleDbDataAdapter("SELECT * FROM tblPaleta", ConnectionString)
            cmdbpaleta = New OleDb.OleDbCommandBuilder(daPaleta)
            daPaleta.Fill(dsPaleta, "Paleta")
            ' Attached before any Update, so every palette inserted later gets its database ID
            ' back.
            AddHandler daPaleta.RowUpdated, New OleDb.OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)

            ' The combo shows the palette name, while SelectedValue yields the IDPaleta that every
            ' colour query filters on.
            cboPaleta.DataSource = dsPaleta.Tables("Paleta")
            cboPaleta.DisplayMember = "NumePaleta"
            cboPaleta.ValueMember = "IDPaleta"
            ' The colours table exists even when there is no palette to fill it from.
            dsPaleta.Tables.Add("Culori")

            ' SelectedValue stays Nothing when tblPaleta has no rows, so an empty database shows
            ' no colours and leaves the palette delete button as it is.
            If cboPaleta.SelectedValue Is Nothing = False Then

                ' The ? placeholder is filled by position from the single parameter; the OLE DB
                ' provider ignores its name.
                Me.adapter = New OleDbDataAdapter("SELECT * FROM tblCulori where IDpaleta = ?", ConnectionString)
                Me.adapter.SelectCommand.Parameters.AddWithValue("@IDPaleta", cboPaleta.SelectedValue)
                Me.adapter.Fill(dsPaleta, "Culori")
                Dim cmd As Object = New OleDb.OleDbCommandBuilder(adapter)
                Me.PopuleazalvwCulori()
                btnStergePaleta.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the colours when another palette is chosen. The IsNumeric test passes over any
    ''' selection whose value is not an ID, so no query runs with Nothing or a row object as its
    ''' parameter.
    ''' </summary>
    Private Sub cboPaleta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaleta.SelectedIndexChanged

        If IsNumeric(cboPaleta.SelectedValue) And cboPaleta.SelectedValue Is Nothing = False Then
            ' The lowercase name still finds "Culori" because DataSet table lookup falls back to a
            ' case-insensitive match; the table must already exist, which Load arranges.
            dsPaleta.Tables("culori").Clear()
            Me.adapter = New OleDbDataAdapter("SELECT * FROM tblCulori where IDpaleta = ?", ConnectionString)
            Me.adapter.SelectCommand.Parameters.AddWithValue("@IDPaleta", cboPaleta.SelectedValue)
            Me.adapter.Fill(dsPaleta, "Culori")
            Me.PopuleazalvwCulori()
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the list view from the database for the palette in cboPaleta.SelectedValue. Each
    ''' item's text is the colour name and its Tag the IDCuloare used by modify and delete. Its
    ''' sub-items hold supplier code, red, green and blue, reached as SubItems(1) to SubItems(4).
    ''' </summary>
    Private Sub PopuleazalvwCulori()
        ' Clearing first keeps rows of the previously shown palette from staying in the table when
        ' Fill appends.
        dsPaleta.Tables("culori").Clear()
        Me.adapter = New OleDbDataAdapter("SELECT * FROM tblCulori where IDpaleta = ?", ConnectionString)
        Me.adapter.SelectCommand.Parameters.AddWithValue("@IDPaleta", cboPaleta.SelectedValue)
        Me.adapter.Fill(dsPaleta, "Culori")


        Me.lvwCulori.Items.Clear()

        Dim dr As DataRow
        Dim lvwItem As ListViewItem
        Dim subitem As ListViewItem.ListViewSubItem

        If Not dsPaleta Is Nothing Then
            For Each dr In dsPaleta.Tables("Culori").Rows
                lvwItem = New ListViewItem
                lvwItem.Tag = dr("IDCuloare")
                lvwItem.Checked = True

                subitem = New ListViewItem.ListViewSubItem

                lvwItem.Text = dr("Nume")
                ' Appending "" turns a DBNull field into an empty string, so a missing supplier
                ' code or channel shows as a blank column.
                subitem.Text = dr("CodFurnizor") & ""
                lvwItem.SubItems.Add(subitem)

                subitem = New ListViewItem.ListViewSubItem
                subitem.Text = dr("Red") & ""
                lvwItem.SubItems.Add(subitem)

                subitem = New ListViewItem.ListViewSubItem
                subitem.Text = dr("Green") & ""
                lvwItem.SubItems.Add(subitem)

                subitem = New ListViewItem.ListViewSubItem
                subitem.Text = dr("Blue") & ""
                lvwItem.SubItems.Add(subitem)

                Me.lvwCulori.Items.Add(lvwItem)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Paints lblCuloare with the selected colour. SubItems(0) is the item's own text, so indices
    ''' 2, 3 and 4 are red, green and blue. For sub-items "255", "128" and "0" the label becomes
    ''' Color.FromArgb(255, 128, 0). Each value must parse as a whole number from 0 to 255.
    ''' </summary>
    Private Sub lvwCulori_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCulori.SelectedIndexChanged
        If lvwCulori.SelectedItems.Count > 0 Then
            lblCuloare.BackColor = Color.FromArgb(CInt(lvwCulori.SelectedItems(0).SubItems(2).Text), _
                                                    CInt(lvwCulori.SelectedItems(0).SubItems(3).Text), _
                                                    CInt(lvwCulori.SelectedItems(0).SubItems(4).Text))
            ' A selected colour can be modified or deleted, also after a new palette turned both off.
            btnModificaCuloarea.Enabled = True
            btnStergeCuloare.Enabled = True
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

    End Sub

    ''' <summary>
    ''' Adds a palette named in frmAddPalete; a blank or whitespace-only name is refused with a
    ''' message and nothing is saved.
    ''' </summary>
    Private Sub btnPaletaNoua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaletaNoua.Click
        Dim frmAddPaleta As frmAddPalete
        frmAddPaleta = New frmAddPalete
        If frmAddPaleta.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Trim(frmAddPaleta.txtPaleta.Text) = "" Then
                MsgBox("Nu ati introdus numele paletei!")
            Else
                Dim dr As DataRow = dsPaleta.Tables("Paleta").NewRow()
                ' Column index 1 of the SELECT * result receives the name, so the column order of
                ' tblPaleta decides which field is written.
                dr(1) = frmAddPaleta.txtPaleta.Text
                dsPaleta.Tables("paleta").Rows.Add(dr)
                ' Update inserts the row at once; OnRowUpdated then stores its autonumber, so the
                ' combo's value for it is the real IDPaleta.
                daPaleta.Update(dsPaleta, "Paleta")
                ' The first palette of an empty database gives the colour commands their adapter.
                If Me.adapter Is Nothing Then Me.PopuleazalvwCulori()
                Me.btnStergePaleta.Enabled = True
                ' Both colour actions start disabled; selecting a colour in the list turns them
                ' back on.
                Me.btnModificaCuloarea.Enabled = False
                Me.btnStergeCuloare.Enabled = False
            End If

        End If
        ' The dialog is disposed whether or not it was confirmed.
        frmAddPaleta.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes by position: the combo's SelectedIndex is used as the row index in "Paleta", which
    ''' holds while the combo lists the table's rows in order.
    ''' </summary>
    Private Sub btnStergePaleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStergePaleta.Click
        If cboPaleta.SelectedIndex >= 0 Then
            dsPaleta.Tables("paleta").Rows(cboPaleta.SelectedIndex).Delete()
            daPaleta.Update(dsPaleta, "Paleta")

            ' With a palette still selected its colours are shown; when none is left the list is
            ' emptied and the delete button disabled.
            If IsNumeric(cboPaleta.SelectedValue) And cboPaleta.SelectedValue Is Nothing = False Then
                Me.PopuleazalvwCulori()
            Else
                Me.lvwCulori.Items.Clear()
                btnStergePaleta.Enabled = False
            End If
        End If
    End Sub

    Private Sub OnRowUpdated(ByVal sender As Object, ByVal e As OleDb.OleDbRowUpdatedEventArgs)
        Dim cmdNewID As New OleDb.OleDbCommand("SELECT @@IDENTITY", e.Command.Connection)
        If e.StatementType = StatementType.Insert Then
            'Get the new ID and add it to the DataRow's column.
            e.Row("IDPaleta") = cmdNewID.ExecuteScalar()
            ' Accepting marks the row unchanged, so the ID written here is not kept as a pending
            ' edit.
            e.Row.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Adds a colour to the selected palette from the frmAddColor fields, then re-reads the list so
    ''' the new row appears with its database ID in the Tag.
    ''' </summary>
    Private Sub btnCuloareNoua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCuloareNoua.Click
        Dim frmAddColor As frmAddColor
        frmAddColor = New frmAddColor
        If frmAddColor.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim _SQLConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source='" & System.Windows.Forms.Application.StartupPath & "\mouline.mdb'")
            _SQLConnection.Open()

            Dim x As Object
            x = New OleDb.OleDbCommandBuilder(adapter)
            Dim NewAddColorCmd As New OleDbCommand

            NewAddColorCmd.CommandText = "INSERT INTO tblCulori (IDPaleta, Codfurnizor, Nume, Red, Green, Blue) VALUES (@IDPaleta, @Codfurnizor, @Nume, @Red, @Green, @Blue)"
            NewAddColorCmd.Connection = _SQLConnection

            ' OLE DB binds these by position, so the Add calls must follow the order of the VALUES
            ' list. The three channel text boxes must hold whole numbers to convert to the Integer
            ' parameters.
            NewAddColorCmd.Parameters.Add("@IDPaleta", OleDbType.Integer).Value = cboPaleta.SelectedValue
            NewAddColorCmd.Parameters.Add("@CodFurnizor", OleDbType.VarChar).Value = frmAddColor.txtCodFurnizor.Text
            NewAddColorCmd.Parameters.Add("@Nume", OleDbType.VarChar).Value = frmAddColor.txtCuloare.Text
            NewAddColorCmd.Parameters.Add("@Red", OleDbType.Integer).Value = frmAddColor.txtRed.Text
            NewAddColorCmd.Parameters.Add("@Green", OleDbType.Integer).Value = frmAddColor.txtGreen.Text
            NewAddColorCmd.Parameters.Add("@Blue", OleDbType.Integer).Value = frmAddColor.txtBlue.Text


            adapter.InsertCommand = NewAddColorCmd

            ' ExecuteNonQuery returns the affected row count, so 0 means nothing was inserted.
            If NewAddColorCmd.ExecuteNonQuery > 0 Then
                MsgBox("Culoarea a fost introdusa", MsgBoxStyle.Information)
            Else
                MsgBox("Culoarea nu a fost inregistrata!", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
            End If
            _SQLConnection.Close()
            Call Me.PopuleazalvwCulori()


        End If
        frmAddColor.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes the selected colour by the IDCuloare kept in its Tag. Only the list item is removed,
    ''' and only when the DELETE touched a row; the list is not re-read.
    ''' </summary>
    Private Sub btnStergeCuloare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStergeCuloare.Click
        If Me.lvwCulori.SelectedItems.Count > 0 Then
            Dim _SQLConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source='" & System.Windows.Forms.Application.StartupPath & "\mouline.mdb'")
            _SQLConnection.Open()
            Dim x As Object
            x = New OleDb.OleDbCommandBuilder(adapter)

            Dim DeleteColorCmd As New OleDbCommand
            DeleteColorCmd.CommandText = "DELETE FROM tblCulori where idCuloare=@IDCuloare"
            DeleteColorCmd.Connection = _SQLConnection
            DeleteColorCmd.Parameters.Add("@IDCuloare", OleDbType.Integer).Value = lvwCulori.SelectedItems(0).Tag
            adapter.DeleteCommand = DeleteColorCmd
            If DeleteColorCmd.ExecuteNonQuery > 0 Then
                Me.lvwCulori.SelectedItems(0).Remove()
            End If
            _SQLConnection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmAddColor prefilled from the selected item's text and sub-items, then writes the
    ''' edited values back to that colour's row.
    ''' </summary>
    Private Sub btnModificaCuloarea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificaCuloarea.Click
        If lvwCulori.SelectedItems.Count > 0 Then
            Dim frmAddColor As frmAddColor
            frmAddColor = New frmAddColor
            frmAddColor.txtCuloare.Text = Me.lvwCulori.SelectedItems(0).Text
            frmAddColor.txtCodFurnizor.Text = Me.lvwCulori.SelectedItems(0).SubItems(1).Text
            frmAddColor.txtRed.Text = Me.lvwCulori.SelectedItems(0).SubItems(2).Text
            frmAddColor.txtGreen.Text = Me.lvwCulori.SelectedItems(0).SubItems(3).Text
            frmAddColor.txtBlue.Text = Me.lvwCulori.SelectedItems(0).SubItems(4).Text

            If frmAddColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim _SQLConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source='" & System.Windows.Forms.Application.StartupPath & "\mouline.mdb'")
                _SQLConnection.Open()
                Dim x As Object
                x = New OleDb.OleDbCommandBuilder(adapter)
                Dim UpdateColorCmd As New OleDbCommand

                UpdateColorCmd.CommandText = "UPDATE tblCulori SET Nume=@Nume,Codfurnizor=@Codfurnizor, Red=@Red, Green=@Green, Blue=@Blue WHERE IDCuloare=@IDCuloare"
                UpdateColorCmd.Connection = _SQLConnection
                ' Parameter order follows the SET list and then the WHERE key, since OLE DB
                ' ignores the names; adding IDCuloare earlier would shift every value onto the
                ' wrong column.
                UpdateColorCmd.Parameters.Add("@Nume", OleDbType.VarChar).Value = frmAddColor.txtCuloare.Text
                UpdateColorCmd.Parameters.Add("@CodFurnizor", OleDbType.VarChar).Value = frmAddColor.txtCodFurnizor.Text
                UpdateColorCmd.Parameters.Add("@Red", OleDbType.Integer).Value = frmAddColor.txtRed.Text
                UpdateColorCmd.Parameters.Add("@Green", OleDbType.Integer).Value = frmAddColor.txtGreen.Text
                UpdateColorCmd.Parameters.Add("@Blue", OleDbType.Integer).Value = frmAddColor.txtBlue.Text
                UpdateColorCmd.Parameters.Add("@IDCuloare", OleDbType.Integer).Value = lvwCulori.SelectedItems(0).Tag

                adapter.UpdateCommand = UpdateColorCmd
                If UpdateColorCmd.ExecuteNonQuery > 0 Then
                    MsgBox("Culoarea a fost modificata", MsgBoxStyle.Information)
                Else
                    MsgBox("Culoarea nu a fost modificata!", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation)
                End If
                _SQLConnection.Close()
                ' Re-reading recreates every item, so nothing stays selected and modify or delete
                ' do nothing until a colour is chosen again.
                Call Me.PopuleazalvwCulori()
            End If
            frmAddColor.Dispose()
        End If

    End Sub
End Class
