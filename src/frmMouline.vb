' Finds, for a colour typed as red, green and blue values, the nearest entry in each of four
' palette tables read from a Jet database next to the executable. Load fills one DataSet with all
' four tables once. The three TextChanged handlers check each channel and preview the typed
' colour. The search button scans every table by squared, optionally weighted, channel distance
' and shows the closest row with a swatch. The link lists one table in a dialog, and both the
' search and the listing use the form-level row field as their loop variable.
Imports System.Data.OleDb
Public Class frmMouline

    Private ConnectionString As String
    ''' <summary>
    ''' Filled once in Load with four tables keyed "Anchor", "Coates", "DMC" and "Madeira". The
    ''' search and listing handlers look them up by these exact names, so a renamed key breaks them.
    ''' </summary>
    Private dsPaleta As New DataSet
    Private adapter As OleDbDataAdapter
    Private dr As DataRow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmMouline_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 picks the weighted distance in cmdCauta_Click, so the form starts in that mode.
        cboTipCautare.SelectedIndex = 0
        ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source='" + Application.StartupPath + "\mouline.mdb'"
        ' Each adapter opens and closes the connection for its own Fill, so reusing the variable
        ' for the next table needs no explicit connection handling.
        adapter = New OleDbDataAdapter("SELECT * FROM tblAnchor", ConnectionString)
        adapter.Fill(dsPaleta, "Anchor")
        adapter = New OleDbDataAdapter("SELECT * FROM tblCoates", ConnectionString)
        adapter.Fill(dsPaleta, "Coates")
        adapter = New OleDbDataAdapter("SELECT * FROM tblDMC", ConnectionString)
        adapter.Fill(dsPaleta, "DMC")
        adapter = New OleDbDataAdapter("SELECT * FROM tblMadeira", ConnectionString)
        adapter.Fill(dsPaleta, "Madeira")
    End Sub

    ''' <summary>
    ''' Rejects text that is not numeric or is outside 0..255 and resets it to 0. That assignment
    ''' raises this handler again with "0", which passes and then repaints the preview. The preview
    ''' updates only when the other two boxes are non-empty, because the colour needs all three
    ''' channels.
    ''' </summary>
    Private Sub txtRed_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRed.TextChanged
        If IsNumeric(txtRed.Text) Then
            If txtRed.Text > 255 Or txtRed.Text < 0 Then
                MsgBox("Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Atentie!")
                txtRed.Text = 0
                txtRed.SelectAll()
            Else
                If txtBlue.Text <> "" And txtGreen.Text <> "" Then
                    pnlControl.BackColor = System.Drawing.Color.FromArgb(CInt(txtRed.Text), CInt(txtGreen.Text), CInt(txtBlue.Text))
                End If
            End If
        Else
            MsgBox("Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Atentie!")
            txtRed.Text = 0
            txtRed.SelectAll()
        End If
    End Sub

    Private Sub txtGreen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGreen.TextChanged
        If IsNumeric(txtGreen.Text) Then
            If txtGreen.Text > 255 Or txtGreen.Text < 0 Then
                MsgBox("Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Atentie!")
                txtGreen.Text = 0
                txtGreen.SelectAll()
            Else
                If txtBlue.Text <> "" And txtRed.Text <> "" Then
                    pnlControl.BackColor = System.Drawing.Color.FromArgb(CInt(txtRed.Text), CInt(txtGreen.Text), CInt(txtBlue.Text))
                End If
            End If
        Else
            MsgBox("Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Atentie!")
            txtGreen.Text = 0
            txtGreen.SelectAll()
        End If
    End Sub

    Private Sub txtBlue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBlue.TextChanged
        If IsNumeric(txtBlue.Text) Then
            If txtBlue.Text > 255 Or txtBlue.Text < 0 Then
                MsgBox("Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Atentie!")
                txtBlue.Text = 0
                txtBlue.SelectAll()
            Else
                If txtRed.Text <> "" And txtGreen.Text <> "" Then
                    pnlControl.BackColor = System.Drawing.Color.FromArgb(CInt(txtRed.Text), CInt(txtGreen.Text), CInt(txtBlue.Text))
                End If
            End If
        Else
            MsgBox("Trebuie introdusa o valoare numerica cuprinsa intre 0 si 255!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Atentie!")
            txtBlue.Text = 0
            txtBlue.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all on entry lets typing replace the whole value instead of appending to it, which
    ''' would easily push it past 255.
    ''' </summary>
    Private Sub txtRed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRed.Enter
        txtRed.SelectAll()
    End Sub

    Private Sub txtGreen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGreen.Enter
        txtGreen.SelectAll()
    End Sub

    Private Sub txtBlue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBlue.Enter
        txtBlue.SelectAll()
    End Sub

    Private Sub cmdCauta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCauta.Click
        ' The weights scale the red and green squared differences, while blue always has weight 1.
        Dim intPondereRosu As Integer
        Dim intPondereVerde As Integer

        ' Example, target (100,150,200) against a row (110,140,200): weighted gives 3*100 + 4*100
        ' + 0 = 700, and index 1 gives 100 + 100 + 0 = 200. Changing the weights can change which
        ' row counts as nearest.
        If cboTipCautare.SelectedIndex = 0 Then
            intPondereRosu = 3
            intPondereVerde = 4
        Else
            intPondereRosu = 1
            intPondereVerde = 1
        End If

        ' The largest possible weighted distance is (3+4+1)*255^2 = 520200, below this start
        ' value, so the first row of a non-empty table always becomes the current best.
        Dim intDiffMin As Integer = 10000000
        For Each dr In dsPaleta.Tables("Anchor").Rows
            ' Columns 2, 3 and 4 hold the row's red, green and blue. The strict comparison keeps
            ' the earliest row when two rows tie. The label and panel change only on an
            ' improvement, so an empty table leaves them as they were.
            If intDiffMin > (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2)) Then
                intDiffMin = (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2))
                lblAnchor.Text = dr(0) & " - " & dr(1) & " - " & dr(2) & " - " & dr(3) & " - " & dr(4)
                pnlAnchor.BackColor = System.Drawing.Color.FromArgb(CInt(dr(2)), CInt(dr(3)), CInt(dr(4)))
            End If
        Next

        ' Reset before each table so every palette gets its own nearest match rather than
        ' competing with the previous one.
        intDiffMin = 10000000
        For Each dr In dsPaleta.Tables("Coates").Rows
            If intDiffMin > (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2)) Then
                intDiffMin = (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2))
                lblCoates.Text = dr(0) & " - " & dr(1) & " - " & dr(2) & " - " & dr(3) & " - " & dr(4)
                pnlCoates.BackColor = System.Drawing.Color.FromArgb(CInt(dr(2)), CInt(dr(3)), CInt(dr(4)))
            End If
        Next

        intDiffMin = 10000000
        For Each dr In dsPaleta.Tables("DMC").Rows
            If intDiffMin > (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2)) Then
                intDiffMin = (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2))
                lblDMC.Text = dr(0) & " - " & dr(1) & " - " & dr(2) & " - " & dr(3) & " - " & dr(4)
                pnlDMC.BackColor = System.Drawing.Color.FromArgb(CInt(dr(2)), CInt(dr(3)), CInt(dr(4)))
            End If
        Next

        intDiffMin = 10000000
        For Each dr In dsPaleta.Tables("Madeira").Rows
            If intDiffMin > (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2)) Then
                intDiffMin = (intPondereRosu * ((dr(2) - txtRed.Text) ^ 2) + intPondereVerde * ((dr(3) - txtGreen.Text) ^ 2) + ((dr(4) - txtBlue.Text) ^ 2))
                lblMadeira.Text = dr(0) & " - " & dr(1) & " - " & dr(2) & " - " & dr(3) & " - " & dr(4)
                pnlMadeira.BackColor = System.Drawing.Color.FromArgb(CInt(dr(2)), CInt(dr(3)), CInt(dr(4)))
            End If
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' The dialog starts with the current preview colour so it can be compared against the
        ' listed swatches.
        Dim frmCulori As New frmAllMouline

        frmCulori.pnlCuloareCurenta.BackColor = pnlControl.BackColor
        frmCulori.Text = "Culori Anchor"

        'Add items to listview control
        For Each dr In dsPaleta.Tables("Anchor").Rows
            Dim x As New ListViewItem("")
            ' Without this the sub-item would take the item's style and its BackColor swatch would
            ' not appear.
            x.UseItemStyleForSubItems = False
            Dim s As New ListViewItem.ListViewSubItem(x, "")
            ' The item text shows columns 1 through 4, leaving out column 0, which the search
            ' labels do include.
            x.Text = dr(1) & " - " & dr(2) & " - " & dr(3) & " - " & dr(4)
            s.BackColor = System.Drawing.Color.FromArgb(CInt(dr(2)), CInt(dr(3)), CInt(dr(4)))
            x.SubItems.Add(s)
            frmCulori.ListView1.Items.Add(x)
        Next

        ' ShowDialog blocks until the dialog closes, and the explicit Dispose then frees it,
        ' because a dialog closed this way is not disposed on its own.
        frmCulori.ShowDialog()
        frmCulori.Dispose()
    End Sub
End Class
