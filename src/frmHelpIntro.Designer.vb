<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpIntro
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

    Friend WithEvents buttContinue As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHelpIntro))
        Me.Label1 = New System.Windows.Forms.Label
        Me.buttContinue = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(528, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Simply move your mouse pointer over buttons or input-boxes and a window with thei" & _
        "r description will come up."
        '
        'buttContinue
        '
        Me.buttContinue.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttContinue.Location = New System.Drawing.Point(208, 64)
        Me.buttContinue.Name = "buttContinue"
        Me.buttContinue.Size = New System.Drawing.Size(128, 24)
        Me.buttContinue.TabIndex = 1
        Me.buttContinue.Text = "Continue"
        '
        'frmHelpIntro
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(530, 96)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttContinue, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelpIntro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "How to use help.."
        Me.ResumeLayout(False)

    End Sub

End Class
