Partial Class frmEvaluationLicence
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEvaluationLicence))
        Me.rtfEvaluationLicenceTextBox = New System.Windows.Forms.RichTextBox
        Me.buttOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'rtfEvaluationLicenceTextBox
        '
        Me.rtfEvaluationLicenceTextBox.Location = New System.Drawing.Point(8, 8)
        Me.rtfEvaluationLicenceTextBox.Name = "rtfEvaluationLicenceTextBox"
        Me.rtfEvaluationLicenceTextBox.ReadOnly = True
        Me.rtfEvaluationLicenceTextBox.Size = New System.Drawing.Size(576, 480)
        Me.rtfEvaluationLicenceTextBox.TabIndex = 0
        Me.rtfEvaluationLicenceTextBox.Text = ""
        '
        'buttOK
        '
        Me.buttOK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttOK.Location = New System.Drawing.Point(228, 512)
        Me.buttOK.Name = "buttOK"
        Me.buttOK.Size = New System.Drawing.Size(116, 23)
        Me.buttOK.TabIndex = 1
        Me.buttOK.Text = "OK"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(8, 496)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 4)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(8, 500)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 4)
        Me.Panel2.TabIndex = 3
        '
        'frmEvaluationLicence
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 543)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel2, Me.Panel1, Me.buttOK, Me.rtfEvaluationLicenceTextBox})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEvaluationLicence"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evaluation Licence"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtfEvaluationLicenceTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents buttOK As System.Windows.Forms.Button

End Class
