<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrency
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optPound As System.Windows.Forms.RadioButton
    Friend WithEvents optDollar As System.Windows.Forms.RadioButton
    Friend WithEvents optEuro As System.Windows.Forms.RadioButton
    Friend WithEvents optOther As System.Windows.Forms.RadioButton
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents buttOK As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optPound = New System.Windows.Forms.RadioButton
        Me.optDollar = New System.Windows.Forms.RadioButton
        Me.optEuro = New System.Windows.Forms.RadioButton
        Me.optOther = New System.Windows.Forms.RadioButton
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.buttOK = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select the currency symbol to be shown before prices on your labels."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optPound)
        Me.GroupBox1.Controls.Add(Me.optDollar)
        Me.GroupBox1.Controls.Add(Me.optEuro)
        Me.GroupBox1.Controls.Add(Me.optOther)
        Me.GroupBox1.Controls.Add(Me.txtOther)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 124)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Currency Symbol"
        '
        'optPound
        '
        Me.optPound.Checked = True
        Me.optPound.Location = New System.Drawing.Point(12, 20)
        Me.optPound.Name = "optPound"
        Me.optPound.Size = New System.Drawing.Size(180, 20)
        Me.optPound.TabIndex = 0
        Me.optPound.TabStop = True
        Me.optPound.Text = "£  Pound"
        '
        'optDollar
        '
        Me.optDollar.Location = New System.Drawing.Point(12, 44)
        Me.optDollar.Name = "optDollar"
        Me.optDollar.Size = New System.Drawing.Size(180, 20)
        Me.optDollar.TabIndex = 1
        Me.optDollar.Text = "$  Dollar"
        '
        'optEuro
        '
        Me.optEuro.Location = New System.Drawing.Point(12, 68)
        Me.optEuro.Name = "optEuro"
        Me.optEuro.Size = New System.Drawing.Size(180, 20)
        Me.optEuro.TabIndex = 2
        Me.optEuro.Text = "€  Euro"
        '
        'optOther
        '
        Me.optOther.Location = New System.Drawing.Point(12, 92)
        Me.optOther.Name = "optOther"
        Me.optOther.Size = New System.Drawing.Size(120, 20)
        Me.optOther.TabIndex = 3
        Me.optOther.Text = "Other symbol :"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(136, 92)
        Me.txtOther.MaxLength = 1
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(32, 20)
        Me.txtOther.TabIndex = 4
        Me.txtOther.Text = ""
        '
        'buttOK
        '
        Me.buttOK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttOK.Location = New System.Drawing.Point(108, 188)
        Me.buttOK.Name = "buttOK"
        Me.buttOK.Size = New System.Drawing.Size(96, 24)
        Me.buttOK.TabIndex = 2
        Me.buttOK.Text = "OK"
        '
        'frmCurrency
        '
        Me.AcceptButton = Me.buttOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ' Text is set before the size: Mono gives a form without a control box a caption
        ' bar only if it has a title by the time its size is set.
        Me.Text = "Currency Symbol"
        Me.ControlBox = False
        Me.ClientSize = New System.Drawing.Size(312, 220)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttOK, Me.GroupBox1, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCurrency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
