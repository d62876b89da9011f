<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRedim
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDimensiuneNoua As System.Windows.Forms.TextBox
    Friend WithEvents txtDimensiuneCurenta As System.Windows.Forms.TextBox
    Friend WithEvents txtLatime As System.Windows.Forms.TextBox
    Friend WithEvents txtInaltime As System.Windows.Forms.TextBox
    Friend WithEvents txtLatime1 As System.Windows.Forms.TextBox
    Friend WithEvents txtInaltime1 As System.Windows.Forms.TextBox
    Friend WithEvents grpDimensiune As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents optDimensiune As System.Windows.Forms.RadioButton
    Friend WithEvents grpDimensiuneProcent As System.Windows.Forms.GroupBox
    Friend WithEvents optDimensiuneProcent As System.Windows.Forms.RadioButton
    Friend WithEvents chkAspect As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRedim))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDimensiuneNoua = New System.Windows.Forms.TextBox
        Me.txtDimensiuneCurenta = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpDimensiune = New System.Windows.Forms.GroupBox
        Me.txtLatime = New System.Windows.Forms.TextBox
        Me.txtInaltime = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.grpDimensiuneProcent = New System.Windows.Forms.GroupBox
        Me.txtLatime1 = New System.Windows.Forms.TextBox
        Me.txtInaltime1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkAspect = New System.Windows.Forms.CheckBox
        Me.optDimensiune = New System.Windows.Forms.RadioButton
        Me.optDimensiuneProcent = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.grpDimensiune.SuspendLayout()
        Me.grpDimensiuneProcent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(69, 258)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(69, 21)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(147, 258)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(69, 21)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Renunta"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtDimensiuneNoua, Me.txtDimensiuneCurenta, Me.Label1, Me.Label2})
        Me.GroupBox1.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 75)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'txtDimensiuneNoua
        '
        Me.txtDimensiuneNoua.Location = New System.Drawing.Point(141, 48)
        Me.txtDimensiuneNoua.Name = "txtDimensiuneNoua"
        Me.txtDimensiuneNoua.ReadOnly = True
        Me.txtDimensiuneNoua.Size = New System.Drawing.Size(102, 20)
        Me.txtDimensiuneNoua.TabIndex = 3
        Me.txtDimensiuneNoua.Text = ""
        '
        'txtDimensiuneCurenta
        '
        Me.txtDimensiuneCurenta.Location = New System.Drawing.Point(141, 21)
        Me.txtDimensiuneCurenta.Name = "txtDimensiuneCurenta"
        Me.txtDimensiuneCurenta.ReadOnly = True
        Me.txtDimensiuneCurenta.Size = New System.Drawing.Size(102, 20)
        Me.txtDimensiuneCurenta.TabIndex = 2
        Me.txtDimensiuneCurenta.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dimensiune curenta:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Dimensiune noua:"
        '
        'grpDimensiune
        '
        Me.grpDimensiune.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtLatime, Me.txtInaltime, Me.Label4, Me.Label3})
        Me.grpDimensiune.Location = New System.Drawing.Point(9, 96)
        Me.grpDimensiune.Name = "grpDimensiune"
        Me.grpDimensiune.Size = New System.Drawing.Size(267, 60)
        Me.grpDimensiune.TabIndex = 3
        Me.grpDimensiune.TabStop = False
        '
        'txtLatime
        '
        Me.txtLatime.Location = New System.Drawing.Point(63, 24)
        Me.txtLatime.MaxLength = 9
        Me.txtLatime.Name = "txtLatime"
        Me.txtLatime.Size = New System.Drawing.Size(45, 20)
        Me.txtLatime.TabIndex = 3
        Me.txtLatime.Text = "0"
        '
        'txtInaltime
        '
        Me.txtInaltime.Location = New System.Drawing.Point(186, 24)
        Me.txtInaltime.MaxLength = 9
        Me.txtInaltime.Name = "txtInaltime"
        Me.txtInaltime.Size = New System.Drawing.Size(45, 20)
        Me.txtInaltime.TabIndex = 2
        Me.txtInaltime.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(117, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 18)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Inaltime:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Latime"
        '
        'grpDimensiuneProcent
        '
        Me.grpDimensiuneProcent.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtLatime1, Me.txtInaltime1, Me.Label6, Me.Label5, Me.Label8, Me.Label7})
        Me.grpDimensiuneProcent.Enabled = False
        Me.grpDimensiuneProcent.Location = New System.Drawing.Point(9, 162)
        Me.grpDimensiuneProcent.Name = "grpDimensiuneProcent"
        Me.grpDimensiuneProcent.Size = New System.Drawing.Size(267, 57)
        Me.grpDimensiuneProcent.TabIndex = 4
        Me.grpDimensiuneProcent.TabStop = False
        '
        'txtLatime1
        '
        Me.txtLatime1.Location = New System.Drawing.Point(63, 24)
        Me.txtLatime1.MaxLength = 3
        Me.txtLatime1.Name = "txtLatime1"
        Me.txtLatime1.Size = New System.Drawing.Size(33, 20)
        Me.txtLatime1.TabIndex = 4
        Me.txtLatime1.Text = "0"
        '
        'txtInaltime1
        '
        Me.txtInaltime1.Location = New System.Drawing.Point(186, 24)
        Me.txtInaltime1.MaxLength = 3
        Me.txtInaltime1.Name = "txtInaltime1"
        Me.txtInaltime1.Size = New System.Drawing.Size(36, 20)
        Me.txtInaltime1.TabIndex = 3
        Me.txtInaltime1.Text = "0"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(117, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 18)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Inaltime:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 18)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Latime:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(96, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 18)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "%"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(222, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 18)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "%"
        '
        'chkAspect
        '
        Me.chkAspect.Location = New System.Drawing.Point(21, 225)
        Me.chkAspect.Name = "chkAspect"
        Me.chkAspect.Size = New System.Drawing.Size(132, 21)
        Me.chkAspect.TabIndex = 2
        Me.chkAspect.Text = "Pastreaza aspectul"
        '
        'optDimensiune
        '
        Me.optDimensiune.Checked = True
        Me.optDimensiune.Location = New System.Drawing.Point(24, 93)
        Me.optDimensiune.Name = "optDimensiune"
        Me.optDimensiune.Size = New System.Drawing.Size(111, 18)
        Me.optDimensiune.TabIndex = 5
        Me.optDimensiune.TabStop = True
        Me.optDimensiune.Text = "Setare dimeniune"
        '
        'optDimensiuneProcent
        '
        Me.optDimensiuneProcent.Location = New System.Drawing.Point(24, 159)
        Me.optDimensiuneProcent.Name = "optDimensiuneProcent"
        Me.optDimensiuneProcent.Size = New System.Drawing.Size(261, 18)
        Me.optDimensiuneProcent.TabIndex = 6
        Me.optDimensiuneProcent.Text = "Setare dimensiune noua ca procent din original"
        '
        'frmRedim
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(285, 291)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.optDimensiuneProcent, Me.optDimensiune, Me.grpDimensiuneProcent, Me.grpDimensiune, Me.GroupBox1, Me.cmdCancel, Me.cmdOK, Me.chkAspect})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRedim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Redimensionare imagine"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpDimensiune.ResumeLayout(False)
        Me.grpDimensiuneProcent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
