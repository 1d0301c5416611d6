Option Strict Off
Option Explicit On

Partial Public Class frmLabelPaperSelection
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Option4 As System.Windows.Forms.RadioButton
	Friend WithEvents Option3 As System.Windows.Forms.RadioButton
	Friend WithEvents Option2 As System.Windows.Forms.RadioButton
	Friend WithEvents buttCancel As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents buttOK As System.Windows.Forms.Button
	Friend WithEvents Option0 As System.Windows.Forms.RadioButton
	Friend WithEvents Image1 As System.Windows.Forms.PictureBox
	Friend WithEvents Image2 As System.Windows.Forms.PictureBox
	Friend WithEvents Image3 As System.Windows.Forms.PictureBox
	Friend WithEvents Image0 As System.Windows.Forms.PictureBox
	Friend WithEvents Image4 As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.Option0 = New System.Windows.Forms.RadioButton
		Me.Image0 = New System.Windows.Forms.PictureBox
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Image2 = New System.Windows.Forms.PictureBox
		Me.Option3 = New System.Windows.Forms.RadioButton
		Me.Image3 = New System.Windows.Forms.PictureBox
		Me.Option4 = New System.Windows.Forms.RadioButton
		Me.Image4 = New System.Windows.Forms.PictureBox
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.buttOK = New System.Windows.Forms.Button
		Me.buttCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(18, 6)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(346, 24)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Please select the label paper you wish to print."
		'
		'Option0
		'
		Me.Option0.Checked = True
		Me.Option0.Location = New System.Drawing.Point(12, 50)
		Me.Option0.Name = "Option0"
		Me.Option0.Size = New System.Drawing.Size(200, 18)
		Me.Option0.TabIndex = 1
		Me.Option0.Text = "Label Paper Style 0"
		'
		'Image0
		'
		Me.Image0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image0.Location = New System.Drawing.Point(260, 40)
		Me.Image0.Name = "Image0"
		Me.Image0.Size = New System.Drawing.Size(104, 36)
		Me.Image0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image0.TabIndex = 2
		Me.Image0.TabStop = False
		'
		'Option1
		'
		Me.Option1.Location = New System.Drawing.Point(12, 90)
		Me.Option1.Name = "Option1"
		Me.Option1.Size = New System.Drawing.Size(200, 18)
		Me.Option1.TabIndex = 3
		Me.Option1.Text = "Label Paper Style 1"
		'
		'Image1
		'
		Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image1.Location = New System.Drawing.Point(260, 80)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(104, 36)
		Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image1.TabIndex = 4
		Me.Image1.TabStop = False
		'
		'Option2
		'
		Me.Option2.Location = New System.Drawing.Point(12, 130)
		Me.Option2.Name = "Option2"
		Me.Option2.Size = New System.Drawing.Size(200, 18)
		Me.Option2.TabIndex = 5
		Me.Option2.Text = "Label Paper Style 2"
		'
		'Image2
		'
		Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image2.Location = New System.Drawing.Point(260, 120)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(104, 36)
		Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image2.TabIndex = 6
		Me.Image2.TabStop = False
		'
		'Option3
		'
		Me.Option3.Location = New System.Drawing.Point(12, 170)
		Me.Option3.Name = "Option3"
		Me.Option3.Size = New System.Drawing.Size(200, 18)
		Me.Option3.TabIndex = 7
		Me.Option3.Text = "Label Paper Style 3"
		'
		'Image3
		'
		Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image3.Location = New System.Drawing.Point(260, 160)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(104, 36)
		Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image3.TabIndex = 8
		Me.Image3.TabStop = False
		'
		'Option4
		'
		Me.Option4.Location = New System.Drawing.Point(12, 210)
		Me.Option4.Name = "Option4"
		Me.Option4.Size = New System.Drawing.Size(200, 18)
		Me.Option4.TabIndex = 9
		Me.Option4.Text = "Label Paper Style 4"
		'
		'Image4
		'
		Me.Image4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Image4.Location = New System.Drawing.Point(260, 200)
		Me.Image4.Name = "Image4"
		Me.Image4.Size = New System.Drawing.Size(104, 36)
		Me.Image4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.Image4.TabIndex = 10
		Me.Image4.TabStop = False
		'
		'Panel1
		'
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel1.Location = New System.Drawing.Point(10, 242)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(354, 4)
		Me.Panel1.TabIndex = 11
		'
		'Panel2
		'
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel2.Location = New System.Drawing.Point(10, 248)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(354, 4)
		Me.Panel2.TabIndex = 12
		'
		'buttOK
		'
		Me.buttOK.BackColor = System.Drawing.SystemColors.ControlLight
		Me.buttOK.Location = New System.Drawing.Point(84, 260)
		Me.buttOK.Name = "buttOK"
		Me.buttOK.Size = New System.Drawing.Size(96, 24)
		Me.buttOK.TabIndex = 13
		Me.buttOK.Text = "OK"
		'
		'buttCancel
		'
		Me.buttCancel.BackColor = System.Drawing.SystemColors.ControlLight
		Me.buttCancel.Location = New System.Drawing.Point(196, 260)
		Me.buttCancel.Name = "buttCancel"
		Me.buttCancel.Size = New System.Drawing.Size(96, 24)
		Me.buttCancel.TabIndex = 14
		Me.buttCancel.Text = "CANCEL"
		'
		'frmLabelPaperSelection
		'
		Me.AcceptButton = Me.buttOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.buttCancel
		Me.ClientSize = New System.Drawing.Size(376, 292)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttCancel, Me.buttOK, Me.Panel2, Me.Panel1, Me.Image4, Me.Option4, Me.Image3, Me.Option3, Me.Image2, Me.Option2, Me.Image1, Me.Option1, Me.Image0, Me.Option0, Me.Label1})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLabelPaperSelection"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Print Label Paper"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
