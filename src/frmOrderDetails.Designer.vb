Partial Class frmOrderDetails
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents rtfOrderDetailsTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents buttOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()>
     Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOrderDetails))
        Me.rtfOrderDetailsTextBox = New System.Windows.Forms.RichTextBox
        Me.buttOK = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'rtfOrderDetailsTextBox
        '
        Me.rtfOrderDetailsTextBox.Location = New System.Drawing.Point(8, 8)
        Me.rtfOrderDetailsTextBox.Name = "rtfOrderDetailsTextBox"
        Me.rtfOrderDetailsTextBox.ReadOnly = True
        Me.rtfOrderDetailsTextBox.Size = New System.Drawing.Size(576, 480)
        Me.rtfOrderDetailsTextBox.TabIndex = 0
        Me.rtfOrderDetailsTextBox.Text = ""
        '
        'buttOK
        '
        Me.buttOK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttOK.Location = New System.Drawing.Point(480, 514)
        Me.buttOK.Name = "buttOK"
        Me.buttOK.Size = New System.Drawing.Size(104, 23)
        Me.buttOK.TabIndex = 1
        Me.buttOK.Text = "Finish"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Button1.Location = New System.Drawing.Point(360, 514)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Print Order Form"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(88, 514)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(120, 16)
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "E-Mail An Order Form"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 514)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Click here to"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(10, 498)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 4)
        Me.Panel2.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(10, 494)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 4)
        Me.Panel1.TabIndex = 5
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(88, 534)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(190, 16)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Order Label Tasks over the internet"
        '
        'frmOrderDetails
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 555)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LinkLabel2, Me.Panel2, Me.Panel1, Me.Label1, Me.LinkLabel1, Me.Button1, Me.buttOK, Me.rtfOrderDetailsTextBox})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrderDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Details"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
