Public Class frmParameters

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	Public Sub New(ByVal text As String, ByVal obiectSelectat As Object)
		MyBase.New()
		InitializeComponent()
		Me.Text = text
		' The grid writes edits straight into this object, and Cancel does not undo them.
		Grid.SelectedObject = obiectSelectat
	End Sub

	Public byteStanga, byteDreapta, byteSus, byteJos As Byte

	Private Sub frmParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

End Class
