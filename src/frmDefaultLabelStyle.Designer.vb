<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefaultLabelStyle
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optType1 As System.Windows.Forms.RadioButton
    Friend WithEvents optType2 As System.Windows.Forms.RadioButton
    Friend WithEvents optType3 As System.Windows.Forms.RadioButton
    Friend WithEvents optType4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents buttOK As System.Windows.Forms.Button
    Friend WithEvents buttCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.optType1 = New System.Windows.Forms.RadioButton
        Me.optType2 = New System.Windows.Forms.RadioButton
        Me.optType3 = New System.Windows.Forms.RadioButton
        Me.optType4 = New System.Windows.Forms.RadioButton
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
        Me.Label1.Size = New System.Drawing.Size(328, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select the label type to use."
        '
        'optType1
        '
        Me.optType1.Location = New System.Drawing.Point(24, 40)
        Me.optType1.Name = "optType1"
        Me.optType1.Size = New System.Drawing.Size(200, 18)
        Me.optType1.TabIndex = 1
        Me.optType1.Text = "Type 0 - Extra Large"
        '
        'optType2
        '
        Me.optType2.Checked = True
        Me.optType2.Location = New System.Drawing.Point(24, 64)
        Me.optType2.Name = "optType2"
        Me.optType2.Size = New System.Drawing.Size(200, 18)
        Me.optType2.TabIndex = 2
        Me.optType2.TabStop = True
        Me.optType2.Text = "Type 1 - Large"
        '
        'optType3
        '
        Me.optType3.Location = New System.Drawing.Point(24, 88)
        Me.optType3.Name = "optType3"
        Me.optType3.Size = New System.Drawing.Size(200, 18)
        Me.optType3.TabIndex = 3
        Me.optType3.Text = "Type 2 - Medium"
        '
        'optType4
        '
        Me.optType4.Location = New System.Drawing.Point(24, 112)
        Me.optType4.Name = "optType4"
        Me.optType4.Size = New System.Drawing.Size(200, 18)
        Me.optType4.TabIndex = 4
        Me.optType4.Text = "Type 3 - Small"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(10, 138)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 4)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(10, 144)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(336, 4)
        Me.Panel2.TabIndex = 6
        '
        'buttOK
        '
        Me.buttOK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttOK.Location = New System.Drawing.Point(76, 156)
        Me.buttOK.Name = "buttOK"
        Me.buttOK.Size = New System.Drawing.Size(96, 24)
        Me.buttOK.TabIndex = 7
        Me.buttOK.Text = "OK"
        '
        'buttCancel
        '
        Me.buttCancel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttCancel.Location = New System.Drawing.Point(188, 156)
        Me.buttCancel.Name = "buttCancel"
        Me.buttCancel.Size = New System.Drawing.Size(96, 24)
        Me.buttCancel.TabIndex = 8
        Me.buttCancel.Text = "CANCEL"
        '
        'frmDefaultLabelStyle
        '
        Me.AcceptButton = Me.buttOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.buttCancel
        ' Text is set before the size: Mono gives a form without a control box a caption
        ' bar only if it has a title by the time its size is set.
        Me.Text = "Label Type Selection"
        Me.ControlBox = False
        Me.ClientSize = New System.Drawing.Size(356, 188)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttCancel, Me.buttOK, Me.Panel2, Me.Panel1, Me.optType4, Me.optType3, Me.optType2, Me.optType1, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefaultLabelStyle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

End Class
