<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDemo
#Region "Windows Form Designer generated code "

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

    Friend WithEvents lblEvaluation As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblUsesLeft As System.Windows.Forms.Label
    Friend WithEvents buttViewEvaluationLicence As System.Windows.Forms.Button
    Friend WithEvents buttOrderingInfo As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents buttAgree As System.Windows.Forms.Button
    Friend WithEvents buttDisagree As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents buttRegister As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDemo))
        Me.lblEvaluation = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblUsesLeft = New System.Windows.Forms.Label
        Me.buttViewEvaluationLicence = New System.Windows.Forms.Button
        Me.buttOrderingInfo = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.buttAgree = New System.Windows.Forms.Button
        Me.buttDisagree = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.buttRegister = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEvaluation
        '
        Me.lblEvaluation.AllowDrop = True
        Me.lblEvaluation.BackColor = System.Drawing.Color.Transparent
        Me.lblEvaluation.Location = New System.Drawing.Point(129, 51)
        Me.lblEvaluation.Name = "lblEvaluation"
        Me.lblEvaluation.Size = New System.Drawing.Size(293, 67)
        Me.lblEvaluation.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(129, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'lblUsesLeft
        '
        Me.lblUsesLeft.Location = New System.Drawing.Point(129, 201)
        Me.lblUsesLeft.Name = "lblUsesLeft"
        Me.lblUsesLeft.Size = New System.Drawing.Size(24, 18)
        Me.lblUsesLeft.TabIndex = 10
        '
        'buttViewEvaluationLicence
        '
        Me.buttViewEvaluationLicence.Location = New System.Drawing.Point(2, 233)
        Me.buttViewEvaluationLicence.Name = "buttViewEvaluationLicence"
        Me.buttViewEvaluationLicence.Size = New System.Drawing.Size(189, 24)
        Me.buttViewEvaluationLicence.TabIndex = 6
        Me.buttViewEvaluationLicence.Text = "View The Evaluation Licence"
        '
        'buttOrderingInfo
        '
        Me.buttOrderingInfo.Location = New System.Drawing.Point(195, 233)
        Me.buttOrderingInfo.Name = "buttOrderingInfo"
        Me.buttOrderingInfo.Size = New System.Drawing.Size(149, 24)
        Me.buttOrderingInfo.TabIndex = 11
        Me.buttOrderingInfo.Text = "Ordering Information"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Image = CType(resources.GetObject("Label5.Image"), System.Drawing.Image)
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 72)
        Me.Label5.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(8, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 72)
        Me.Panel2.TabIndex = 8
        '
        'buttAgree
        '
        Me.buttAgree.Location = New System.Drawing.Point(157, 268)
        Me.buttAgree.Name = "buttAgree"
        Me.buttAgree.Size = New System.Drawing.Size(95, 24)
        Me.buttAgree.TabIndex = 7
        Me.buttAgree.Text = "Agree"
        '
        'buttDisagree
        '
        Me.buttDisagree.Location = New System.Drawing.Point(256, 268)
        Me.buttDisagree.Name = "buttDisagree"
        Me.buttDisagree.Size = New System.Drawing.Size(91, 24)
        Me.buttDisagree.TabIndex = 8
        Me.buttDisagree.Text = "Disagree"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(201, 124)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 12
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'buttRegister
        '
        Me.buttRegister.Location = New System.Drawing.Point(59, 268)
        Me.buttRegister.Name = "buttRegister"
        Me.buttRegister.Size = New System.Drawing.Size(92, 24)
        Me.buttRegister.TabIndex = 4
        Me.buttRegister.Text = "Register"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(195, 207)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "uses of the demo"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(137, 178)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(6, 2)
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(0, 195)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(422, 39)
        Me.Panel1.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(26, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 19)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Contacting the Developers:"
        '
        'Label6
        '
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.Location = New System.Drawing.Point(6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 16)
        Me.Label6.TabIndex = 16
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(169, 19)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(254, 20)
        Me.LinkLabel1.TabIndex = 17
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "vendor.example"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(0, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(422, 2)
        Me.Label3.TabIndex = 14
        '
        'frmDemo
        '
        Me.AcceptButton = Me.buttAgree
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.buttDisagree
        Me.ClientSize = New System.Drawing.Size(408, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.buttRegister)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.buttDisagree)
        Me.Controls.Add(Me.buttAgree)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.buttOrderingInfo)
        Me.Controls.Add(Me.buttViewEvaluationLicence)
        Me.Controls.Add(Me.lblUsesLeft)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblEvaluation)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmDemo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FORM TITLE"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
