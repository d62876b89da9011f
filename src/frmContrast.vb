' Form with two scroll bars whose Scroll handlers copy each bar's current value into its paired
' label while the user drags.
Option Strict Off
Option Explicit On 
Public Class frmContrast
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

    Private Sub hsbContrast_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbContrast.Scroll
        ' CStr turns the integer position into text, for example 50 becomes "50".
        lblContrast.Text = CStr(hsbContrast.Value)

    End Sub

    Private Sub hsbLuminozitate_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbLuminozitate.Scroll
        lblLuminozitate.Text = CStr(hsbLuminozitate.Value)

    End Sub
End Class
