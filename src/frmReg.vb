Option Strict Off
Option Explicit On 
''' <summary>
''' Registration dialog: shows the series in txtSerie; the caller checks the code typed in txtCod.
''' </summary>
Public Class frmReg
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

End Class
