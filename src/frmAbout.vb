Option Strict Off
Option Explicit On 
''' <summary>
''' About box: the program's name and version.
''' </summary>
Public Class frmAbout
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

End Class
