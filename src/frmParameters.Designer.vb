Partial Class frmParameters
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Grid As System.Windows.Forms.PropertyGrid
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Grid = New System.Windows.Forms.PropertyGrid
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Grid
		'
		Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
								Or System.Windows.Forms.AnchorStyles.Left) _
							   Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Grid.CommandsVisibleIfAvailable = True
		Me.Grid.LargeButtons = False
		Me.Grid.LineColor = System.Drawing.SystemColors.ScrollBar
		Me.Grid.Location = New System.Drawing.Point(3, 0)
		Me.Grid.Name = "Grid"
		Me.Grid.PropertySort = System.Windows.Forms.PropertySort.Categorized
		Me.Grid.Size = New System.Drawing.Size(273, 253)
		Me.Grid.TabIndex = 2
		Me.Grid.Text = "Property Grid"
		Me.Grid.ToolbarVisible = False
		Me.Grid.ViewBackColor = System.Drawing.SystemColors.Window
		Me.Grid.ViewForeColor = System.Drawing.SystemColors.WindowText
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Location = New System.Drawing.Point(63, 267)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(63, 24)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "Accepta"
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(150, 267)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(63, 24)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "Renunta"
		'
		'frmParameters
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(277, 301)
		Me.ControlBox = False
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdOK, Me.Grid})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmParameters"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmParameters"
		Me.ResumeLayout(False)

	End Sub

End Class
