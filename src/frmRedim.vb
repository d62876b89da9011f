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

    Private iOriginalHeight As Integer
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
    ''' throws on empty or non-numeric text. Runs once, on Load, so a return to the dialog keeps the
    ''' original size.
    ''' </summary>
    Private Sub frmRedim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iOriginalHeight = CInt(txtInaltime.Text)
        iOriginalWidth = CInt(txtLatime.Text)
        txtDimensiuneNoua.Text = CStr(iOriginalWidth) & " x " & CStr(iOriginalHeight) & " pixeli"
    End Sub

    ''' <summary>
    ''' The pixel boxes count only in "Setare dimeniune" mode and the percent boxes, as a share of
    ''' the original, only in percent mode. Text that is not a number leaves the new size as it was.
    ''' </summary>
    Private Sub txtLatime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If optDimensiune.Checked And IsNumeric(txtLatime.Text) Then SeteazaLatime(CInt(txtLatime.Text))
    End Sub

    Private Sub txtInaltime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If optDimensiune.Checked And IsNumeric(txtInaltime.Text) Then SeteazaInaltime(CInt(txtInaltime.Text))
    End Sub

    Private Sub txtLatime1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If optDimensiuneProcent.Checked And IsNumeric(txtLatime1.Text) Then SeteazaLatime(CInt(iOriginalWidth * CDbl(txtLatime1.Text) / 100))
    End Sub

    Private Sub txtInaltime1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If optDimensiuneProcent.Checked And IsNumeric(txtInaltime1.Text) Then SeteazaInaltime(CInt(iOriginalHeight * CDbl(txtInaltime1.Text) / 100))
    End Sub

    ''' <summary>
    ''' With "Pastreaza aspectul" the other side follows the original ratio.
    ''' </summary>
    Private Sub SeteazaLatime(ByVal latime As Integer)
        iLatime = latime
        If chkAspect.Checked Then iInaltime = CInt(latime * iOriginalHeight / iOriginalWidth)
        txtDimensiuneNoua.Text = CStr(iLatime) & " x " & CStr(iInaltime) & " pixeli"
    End Sub

    Private Sub SeteazaInaltime(ByVal inaltime As Integer)
        iInaltime = inaltime
        If chkAspect.Checked Then iLatime = CInt(inaltime * iOriginalWidth / iOriginalHeight)
        txtDimensiuneNoua.Text = CStr(iLatime) & " x " & CStr(iInaltime) & " pixeli"
    End Sub
End Class
