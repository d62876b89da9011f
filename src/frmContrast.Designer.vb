Option Strict Off
Option Explicit On 
Partial Class frmContrast
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents hsbContrast As System.Windows.Forms.HScrollBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblContrast As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents hsbLuminozitate As System.Windows.Forms.HScrollBar
    Friend WithEvents lblLuminozitate As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmContrast))
        Me.hsbContrast = New System.Windows.Forms.HScrollBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblContrast = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.hsbLuminozitate = New System.Windows.Forms.HScrollBar
        Me.lblLuminozitate = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'hsbContrast
        '
        Me.hsbContrast.LargeChange = 1
        Me.hsbContrast.Location = New System.Drawing.Point(84, 24)
        Me.hsbContrast.Minimum = -100
        Me.hsbContrast.Name = "hsbContrast"
        Me.hsbContrast.Size = New System.Drawing.Size(228, 16)
        Me.hsbContrast.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Contrast"
        '
        'lblContrast
        '
        Me.lblContrast.Location = New System.Drawing.Point(320, 24)
        Me.lblContrast.Name = "lblContrast"
        Me.lblContrast.Size = New System.Drawing.Size(36, 16)
        Me.lblContrast.TabIndex = 2
        Me.lblContrast.Text = "0"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Luminozitate"
        '
        'hsbLuminozitate
        '
        Me.hsbLuminozitate.LargeChange = 1
        Me.hsbLuminozitate.Location = New System.Drawing.Point(84, 44)
        Me.hsbLuminozitate.Minimum = -100
        Me.hsbLuminozitate.Name = "hsbLuminozitate"
        Me.hsbLuminozitate.Size = New System.Drawing.Size(228, 16)
        Me.hsbLuminozitate.TabIndex = 4
        '
        'lblLuminozitate
        '
        Me.lblLuminozitate.Location = New System.Drawing.Point(320, 48)
        Me.lblLuminozitate.Name = "lblLuminozitate"
        Me.lblLuminozitate.Size = New System.Drawing.Size(36, 16)
        Me.lblLuminozitate.TabIndex = 5
        Me.lblLuminozitate.Text = "0"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(101, 80)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 24)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(185, 80)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 24)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Renunta"
        '
        'frmContrast
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(362, 111)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblLuminozitate)
        Me.Controls.Add(Me.hsbLuminozitate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblContrast)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.hsbContrast)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContrast"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contrast"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
