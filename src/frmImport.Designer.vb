<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents butt_ImportHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butt_NextAction As System.Windows.Forms.Button
    Friend WithEvents butt_CancelAction As System.Windows.Forms.Button
    Friend WithEvents optSomeOther As System.Windows.Forms.RadioButton
    Friend WithEvents optMSExcel As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents ImportFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFilePath As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ImportIcon = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optMSExcel = New System.Windows.Forms.RadioButton
        Me.optSomeOther = New System.Windows.Forms.RadioButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.butt_ImportHelp = New System.Windows.Forms.Button
        Me.butt_NextAction = New System.Windows.Forms.Button
        Me.butt_CancelAction = New System.Windows.Forms.Button
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.ImportFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 230)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ImportIcon
        '
        Me.ImportIcon.Location = New System.Drawing.Point(132, 8)
        Me.ImportIcon.Name = "ImportIcon"
        Me.ImportIcon.Size = New System.Drawing.Size(32, 32)
        Me.ImportIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImportIcon.TabIndex = 1
        Me.ImportIcon.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(172, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(284, 80)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label information can be imported from a CSV (comma separated values) file with " & _
        "the columns A to K described in Import Help. Select the program the file was sav" & _
        "ed from and press Next to choose the file."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optMSExcel)
        Me.GroupBox1.Controls.Add(Me.optSomeOther)
        Me.GroupBox1.Location = New System.Drawing.Point(132, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(324, 80)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CSV File Saved From"
        '
        'optMSExcel
        '
        Me.optMSExcel.Location = New System.Drawing.Point(12, 22)
        Me.optMSExcel.Name = "optMSExcel"
        Me.optMSExcel.Size = New System.Drawing.Size(300, 20)
        Me.optMSExcel.TabIndex = 0
        Me.optMSExcel.Text = "Microsoft Excel"
        '
        'optSomeOther
        '
        Me.optSomeOther.Location = New System.Drawing.Point(12, 48)
        Me.optSomeOther.Name = "optSomeOther"
        Me.optSomeOther.Size = New System.Drawing.Size(300, 20)
        Me.optSomeOther.TabIndex = 1
        Me.optSomeOther.Text = "Some other spreadsheet or database program"
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(0, 232)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(464, 4)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'butt_ImportHelp
        '
        Me.butt_ImportHelp.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_ImportHelp.Location = New System.Drawing.Point(132, 196)
        Me.butt_ImportHelp.Name = "butt_ImportHelp"
        Me.butt_ImportHelp.Size = New System.Drawing.Size(96, 24)
        Me.butt_ImportHelp.TabIndex = 5
        Me.butt_ImportHelp.Text = "Import Help"
        '
        'butt_NextAction
        '
        Me.butt_NextAction.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_NextAction.Location = New System.Drawing.Point(246, 196)
        Me.butt_NextAction.Name = "butt_NextAction"
        Me.butt_NextAction.Size = New System.Drawing.Size(96, 24)
        Me.butt_NextAction.TabIndex = 6
        Me.butt_NextAction.Text = "Next >"
        '
        'butt_CancelAction
        '
        Me.butt_CancelAction.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_CancelAction.Location = New System.Drawing.Point(360, 196)
        Me.butt_CancelAction.Name = "butt_CancelAction"
        Me.butt_CancelAction.Size = New System.Drawing.Size(96, 24)
        Me.butt_CancelAction.TabIndex = 7
        Me.butt_CancelAction.Text = "Cancel"
        '
        'lblFilePath
        '
        Me.lblFilePath.Location = New System.Drawing.Point(8, 276)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(448, 32)
        Me.lblFilePath.TabIndex = 8
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 312)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(448, 20)
        Me.ProgressBar.TabIndex = 9
        '
        'ImportFileDialog
        '
        Me.ImportFileDialog.DefaultExt = "csv"
        Me.ImportFileDialog.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
        '
        'frmImport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.butt_CancelAction
        Me.ClientSize = New System.Drawing.Size(464, 270)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar, Me.lblFilePath, Me.butt_CancelAction, Me.butt_NextAction, Me.butt_ImportHelp, Me.PictureBox2, Me.GroupBox1, Me.Label1, Me.ImportIcon, Me.PictureBox1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Label Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
