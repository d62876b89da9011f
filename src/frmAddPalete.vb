Option Strict Off
Option Explicit On 
''' <summary>
''' Buttons close via DialogResult; the caller reads txtPaleta, which may be empty.
''' </summary>
Public Class frmAddPalete
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

End Class
