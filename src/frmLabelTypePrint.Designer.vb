Partial Class frmLabelTypePrint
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents buttCancel As System.Windows.Forms.Button
    Friend WithEvents optLabel2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optLabel1 As System.Windows.Forms.Label
    Friend WithEvents buttOK As System.Windows.Forms.Button
    Friend WithEvents optLabel3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optType2 As System.Windows.Forms.RadioButton
    Friend WithEvents optType3 As System.Windows.Forms.RadioButton
    Friend WithEvents optType1 As System.Windows.Forms.RadioButton
    Friend WithEvents optType4 As System.Windows.Forms.RadioButton
    Friend WithEvents optLabel4 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLabelTypePrint))
        Me.Label1 = New System.Windows.Forms.Label
        Me.optType2 = New System.Windows.Forms.RadioButton
        Me.optType3 = New System.Windows.Forms.RadioButton
        Me.optType4 = New System.Windows.Forms.RadioButton
        Me.optLabel4 = New System.Windows.Forms.Label
        Me.optLabel3 = New System.Windows.Forms.Label
        Me.optLabel2 = New System.Windows.Forms.Label
        Me.buttOK = New System.Windows.Forms.Button
        Me.buttCancel = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.optLabel1 = New System.Windows.Forms.Label
        Me.optType1 = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select the label style you wish to print."
        '
        'optType2
        '
        Me.optType2.Location = New System.Drawing.Point(12, 88)
        Me.optType2.Name = "optType2"
        Me.optType2.Size = New System.Drawing.Size(128, 18)
        Me.optType2.TabIndex = 1
        Me.optType2.Text = "Type 1 - Large"
        Me.optType2.Visible = False
        '
        'optType3
        '
        Me.optType3.Location = New System.Drawing.Point(12, 64)
        Me.optType3.Name = "optType3"
        Me.optType3.Size = New System.Drawing.Size(128, 18)
        Me.optType3.TabIndex = 2
        Me.optType3.Text = "Type 2 - Medium"
        Me.optType3.Visible = False
        '
        'optType4
        '
        Me.optType4.Location = New System.Drawing.Point(12, 40)
        Me.optType4.Name = "optType4"
        Me.optType4.Size = New System.Drawing.Size(128, 18)
        Me.optType4.TabIndex = 3
        Me.optType4.Text = "Type 3 - Small"
        Me.optType4.Visible = False
        '
        'optLabel4
        '
        Me.optLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.optLabel4.Location = New System.Drawing.Point(146, 40)
        Me.optLabel4.Name = "optLabel4"
        Me.optLabel4.Size = New System.Drawing.Size(218, 16)
        Me.optLabel4.TabIndex = 4
        Me.optLabel4.Visible = False
        '
        'optLabel3
        '
        Me.optLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.optLabel3.Location = New System.Drawing.Point(146, 64)
        Me.optLabel3.Name = "optLabel3"
        Me.optLabel3.Size = New System.Drawing.Size(218, 16)
        Me.optLabel3.TabIndex = 5
        Me.optLabel3.Visible = False
        '
        'optLabel2
        '
        Me.optLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.optLabel2.Location = New System.Drawing.Point(146, 88)
        Me.optLabel2.Name = "optLabel2"
        Me.optLabel2.Size = New System.Drawing.Size(218, 16)
        Me.optLabel2.TabIndex = 6
        Me.optLabel2.Visible = False
        '
        'buttOK
        '
        Me.buttOK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttOK.Location = New System.Drawing.Point(84, 154)
        Me.buttOK.Name = "buttOK"
        Me.buttOK.Size = New System.Drawing.Size(96, 24)
        Me.buttOK.TabIndex = 7
        Me.buttOK.Text = "OK"
        '
        'buttCancel
        '
        Me.buttCancel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttCancel.Location = New System.Drawing.Point(196, 154)
        Me.buttCancel.Name = "buttCancel"
        Me.buttCancel.Size = New System.Drawing.Size(96, 24)
        Me.buttCancel.TabIndex = 8
        Me.buttCancel.Text = "CANCEL"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(10, 144)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(354, 4)
        Me.Panel2.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(10, 138)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 4)
        Me.Panel1.TabIndex = 9
        '
        'optLabel1
        '
        Me.optLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.optLabel1.Location = New System.Drawing.Point(146, 114)
        Me.optLabel1.Name = "optLabel1"
        Me.optLabel1.Size = New System.Drawing.Size(218, 16)
        Me.optLabel1.TabIndex = 12
        Me.optLabel1.Visible = False
        '
        'optType1
        '
        Me.optType1.Location = New System.Drawing.Point(12, 114)
        Me.optType1.Name = "optType1"
        Me.optType1.Size = New System.Drawing.Size(128, 18)
        Me.optType1.TabIndex = 11
        Me.optType1.Text = "Type 0 - Extra Large"
        Me.optType1.Visible = False
        '
        'frmLabelTypePrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(382, 186)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.optLabel1, Me.optType1, Me.Panel2, Me.Panel1, Me.buttCancel, Me.buttOK, Me.optLabel2, Me.optLabel3, Me.optLabel4, Me.optType4, Me.optType3, Me.optType2, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLabelTypePrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Print Selection"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
