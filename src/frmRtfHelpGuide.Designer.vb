Partial Public Class frmRtfHelpGuide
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRtfHelpGuide))
        Me.butt_Close = New System.Windows.Forms.Button()
        Me.rtfHelpDocument = New System.Windows.Forms.RichTextBox()
        Me.buttPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'butt_Close
        '
        Me.butt_Close.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butt_Close.Location = New System.Drawing.Point(664, 520)
        Me.butt_Close.Name = "butt_Close"
        Me.butt_Close.Size = New System.Drawing.Size(136, 24)
        Me.butt_Close.TabIndex = 1
        Me.butt_Close.Text = "CLOSE"
        '
        'rtfHelpDocument
        '
        Me.rtfHelpDocument.AutoSize = True
        Me.rtfHelpDocument.Location = New System.Drawing.Point(8, 16)
        Me.rtfHelpDocument.Name = "rtfHelpDocument"
        Me.rtfHelpDocument.ReadOnly = True
        Me.rtfHelpDocument.Size = New System.Drawing.Size(792, 496)
        Me.rtfHelpDocument.TabIndex = 2
        Me.rtfHelpDocument.Text = ""
        '
        'buttPrint
        '
        Me.buttPrint.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttPrint.Location = New System.Drawing.Point(8, 520)
        Me.buttPrint.Name = "buttPrint"
        Me.buttPrint.Size = New System.Drawing.Size(136, 24)
        Me.buttPrint.TabIndex = 3
        Me.buttPrint.Text = "PRINT "
        Me.buttPrint.Visible = False
        '
        'frmRtfHelpGuide
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(806, 551)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttPrint, Me.rtfHelpDocument, Me.butt_Close})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRtfHelpGuide"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Tasks 1.3 - Import Help Guide."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents butt_Close As System.Windows.Forms.Button
    Friend WithEvents rtfHelpDocument As System.Windows.Forms.RichTextBox
    Friend WithEvents buttPrint As System.Windows.Forms.Button

End Class
