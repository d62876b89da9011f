Public Class frmRedim
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Attached after InitializeComponent so the designer's initial "0" texts do not fire these
        ' handlers.
        AddHandler txtLatime.TextChanged, AddressOf txtLatime_TextChanged
        AddHandler txtInaltime.TextChanged, AddressOf txtInaltime_TextChanged
        AddHandler txtLatime1.TextChanged, AddressOf txtLatime1_TextChanged
        AddHandler txtInaltime1.TextChanged, AddressOf txtInaltime1_TextChanged
    End Sub

    Private iOriginalHight As Integer
    Private iOriginalWidth As Integer

    Public iLatime As Integer
    Public iInaltime As Integer

    ''' <summary>
    ''' Keeps exactly one input group enabled.
    ''' </summary>
    Private Sub optDimensiuneProcent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDimensiuneProcent.CheckedChanged
        If optDimensiuneProcent.Checked = True Then
            grpDimensiune.Enabled = False
            grpDimensiuneProcent.Enabled = True
        Else
            grpDimensiune.Enabled = True
            grpDimensiuneProcent.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The caller must fill txtLatime and txtInaltime with the original size before showing; CInt
    ''' throws on empty or non-numeric text.
    ''' </summary>
    Private Sub frmRedim_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        iOriginalHight = CInt(txtInaltime.Text)
        iOriginalWidth = CInt(txtLatime.Text)
        txtDimensiuneNoua.Text = CStr(iOriginalWidth) & " x " & CStr(iOriginalHight) & " pixeli"
    End Sub
End Class
