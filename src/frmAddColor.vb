Option Strict Off
Option Explicit On 
''' <summary>
''' Thread colour dialog: the caller fills the boxes to modify a colour and reads them after OK.
''' </summary>
Public Class frmAddColor
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

End Class
