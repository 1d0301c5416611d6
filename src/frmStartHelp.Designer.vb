<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartHelp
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
    Friend WithEvents buttYes As System.Windows.Forms.Button
    Friend WithEvents buttNo As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.buttYes = New System.Windows.Forms.Button
        Me.buttNo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 64)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label Tasks can show help notes describing each button, box and menu as you use t" & _
        "hem. Do you want to use the interactive help notes? (This can be changed later in the Help menu.)"
        '
        'buttYes
        '
        Me.buttYes.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttYes.Location = New System.Drawing.Point(100, 80)
        Me.buttYes.Name = "buttYes"
        Me.buttYes.Size = New System.Drawing.Size(96, 24)
        Me.buttYes.TabIndex = 1
        Me.buttYes.Text = "Yes"
        '
        'buttNo
        '
        Me.buttNo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttNo.Location = New System.Drawing.Point(216, 80)
        Me.buttNo.Name = "buttNo"
        Me.buttNo.Size = New System.Drawing.Size(96, 24)
        Me.buttNo.TabIndex = 2
        Me.buttNo.Text = "No"
        '
        'frmStartHelp
        '
        Me.AcceptButton = Me.buttYes
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.buttNo
        ' Text is set before the size: Mono gives a form without a control box a caption
        ' bar only if it has a title by the time its size is set.
        Me.Text = "Interactive Help"
        Me.ControlBox = False
        Me.ClientSize = New System.Drawing.Size(416, 112)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttNo, Me.buttYes, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
