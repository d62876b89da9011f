Option Strict Off
Option Explicit On 
''' <summary>
''' This form does not fill the list or the colour panel itself.
''' </summary>
Public Class frmAllMouline
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

End Class
