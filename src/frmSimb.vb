Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System
Imports System.Windows.Forms

''' <summary>
''' Symbol picker window: dragging begins from Panel2, and each drag carries the image of that
''' panel's first child control.
''' </summary>
Public Class frmSimb

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Sub New(ByVal culori As Color)
        MyBase.New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Any mouse press in Panel2 starts a Copy drag. With no child control, Controls.Item(0)
    ''' throws, so the message box is shown instead.
    ''' </summary>
    Private Sub Panel2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        '//The user is dragging, so start it!
        Try
            Panel2.DoDragDrop(New DataObject(DataFormats.Bitmap, CType(Panel2.Controls.Item(0), PictureBox).Image), DragDropEffects.Copy)
        Catch
            System.Windows.Forms.MessageBox.Show("It looks like the dog ate my picture... Try again :-)", "Hmmmnnnn...", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts a drop only when the data offers a bitmap; any other format gets the no-drop cursor.
    ''' </summary>
    Private Sub picTest1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '//We send a bitmap. Let's make sure it's a bitmap.
        If e.Data.GetDataPresent(DataFormats.Bitmap) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub


    Private Sub frmSimb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
