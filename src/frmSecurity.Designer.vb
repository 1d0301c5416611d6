Partial Public Class frmSecurity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents buttCancel As System.Windows.Forms.Button
    Friend WithEvents txtCode4 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCode3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents buttContinue As System.Windows.Forms.Button
    Friend WithEvents txtCode2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtCode1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCode2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCode3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCode4 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.buttContinue = New System.Windows.Forms.Button
        Me.buttCancel = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 56)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(56, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label Tasks Security Key"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 32)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Please enter the Security Key supplied with your Licence for Label Tasks, one part" & _
        " in each box."
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.txtCode1)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.txtCode2)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.txtCode3)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.txtCode4)
        Me.Panel4.Location = New System.Drawing.Point(40, 100)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(312, 36)
        Me.Panel4.TabIndex = 2
        '
        'txtCode1
        '
        Me.txtCode1.Location = New System.Drawing.Point(8, 6)
        Me.txtCode1.MaxLength = 3
        Me.txtCode1.Name = "txtCode1"
        Me.txtCode1.Size = New System.Drawing.Size(40, 20)
        Me.txtCode1.TabIndex = 0
        Me.txtCode1.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(50, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "-"
        '
        'txtCode2
        '
        Me.txtCode2.Location = New System.Drawing.Point(62, 6)
        Me.txtCode2.MaxLength = 5
        Me.txtCode2.Name = "txtCode2"
        Me.txtCode2.Size = New System.Drawing.Size(64, 20)
        Me.txtCode2.TabIndex = 1
        Me.txtCode2.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(128, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "-"
        '
        'txtCode3
        '
        Me.txtCode3.Location = New System.Drawing.Point(140, 6)
        Me.txtCode3.MaxLength = 4
        Me.txtCode3.Name = "txtCode3"
        Me.txtCode3.Size = New System.Drawing.Size(52, 20)
        Me.txtCode3.TabIndex = 2
        Me.txtCode3.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(194, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "-"
        '
        'txtCode4
        '
        Me.txtCode4.Location = New System.Drawing.Point(206, 6)
        Me.txtCode4.MaxLength = 6
        Me.txtCode4.Name = "txtCode4"
        Me.txtCode4.Size = New System.Drawing.Size(76, 20)
        Me.txtCode4.TabIndex = 3
        Me.txtCode4.Text = ""
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(8, 146)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 4)
        Me.Panel2.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Location = New System.Drawing.Point(8, 152)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(376, 4)
        Me.Panel3.TabIndex = 4
        '
        'buttContinue
        '
        Me.buttContinue.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttContinue.Location = New System.Drawing.Point(92, 164)
        Me.buttContinue.Name = "buttContinue"
        Me.buttContinue.Size = New System.Drawing.Size(96, 24)
        Me.buttContinue.TabIndex = 5
        Me.buttContinue.Text = "Continue"
        '
        'buttCancel
        '
        Me.buttCancel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttCancel.Location = New System.Drawing.Point(204, 164)
        Me.buttCancel.Name = "buttCancel"
        Me.buttCancel.Size = New System.Drawing.Size(96, 24)
        Me.buttCancel.TabIndex = 6
        Me.buttCancel.Text = "Cancel"
        '
        'frmSecurity
        '
        Me.AcceptButton = Me.buttContinue
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.buttCancel
        ' Text is set before the size: Mono gives a form without a control box a caption
        ' bar only if it has a title by the time its size is set.
        Me.Text = "Security"
        Me.ControlBox = False
        Me.ClientSize = New System.Drawing.Size(392, 196)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttCancel, Me.buttContinue, Me.Panel3, Me.Panel2, Me.Panel4, Me.Label2, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSecurity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
