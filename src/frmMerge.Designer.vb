Partial Class frmMerge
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
    Friend WithEvents buttNext As System.Windows.Forms.Button
    Friend WithEvents optSelectedItems As System.Windows.Forms.RadioButton
    Friend WithEvents optAllItems As System.Windows.Forms.RadioButton
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblFinishMessage As System.Windows.Forms.Label
    Friend WithEvents DuplicatePanel As System.Windows.Forms.Panel
    Friend WithEvents buttCancel As System.Windows.Forms.Button
    Friend WithEvents buttReplace As System.Windows.Forms.Button
    Friend WithEvents buttAdd As System.Windows.Forms.Button
    Friend WithEvents MergeProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents buttDuplicateCancel As System.Windows.Forms.Button
    Friend WithEvents txtDuplicateText As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMerge))
        Me.buttNext = New System.Windows.Forms.Button
        Me.buttCancel = New System.Windows.Forms.Button
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.optSelectedItems = New System.Windows.Forms.RadioButton
        Me.optAllItems = New System.Windows.Forms.RadioButton
        Me.lblFinishMessage = New System.Windows.Forms.Label
        Me.DuplicatePanel = New System.Windows.Forms.Panel
        Me.txtDuplicateText = New System.Windows.Forms.Label
        Me.buttDuplicateCancel = New System.Windows.Forms.Button
        Me.buttAdd = New System.Windows.Forms.Button
        Me.buttReplace = New System.Windows.Forms.Button
        Me.MergeProgressBar = New System.Windows.Forms.ProgressBar
        Me.grpOptions.SuspendLayout()
        Me.DuplicatePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'buttNext
        '
        Me.buttNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttNext.Location = New System.Drawing.Point(8, 114)
        Me.buttNext.Name = "buttNext"
        Me.buttNext.Size = New System.Drawing.Size(104, 23)
        Me.buttNext.TabIndex = 2
        Me.buttNext.Text = "OK"
        '
        'buttCancel
        '
        Me.buttCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttCancel.Location = New System.Drawing.Point(230, 114)
        Me.buttCancel.Name = "buttCancel"
        Me.buttCancel.Size = New System.Drawing.Size(104, 23)
        Me.buttCancel.TabIndex = 4
        Me.buttCancel.Text = "Cancel"
        '
        'grpOptions
        '
        Me.grpOptions.Controls.AddRange(New System.Windows.Forms.Control() {Me.optSelectedItems, Me.optAllItems})
        Me.grpOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOptions.Location = New System.Drawing.Point(8, 8)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(328, 48)
        Me.grpOptions.TabIndex = 5
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Merge Options."
        '
        'optSelectedItems
        '
        Me.optSelectedItems.Location = New System.Drawing.Point(176, 16)
        Me.optSelectedItems.Name = "optSelectedItems"
        Me.optSelectedItems.Size = New System.Drawing.Size(144, 24)
        Me.optSelectedItems.TabIndex = 8
        Me.optSelectedItems.Text = "Selected Label Items"
        '
        'optAllItems
        '
        Me.optAllItems.Location = New System.Drawing.Point(8, 16)
        Me.optAllItems.Name = "optAllItems"
        Me.optAllItems.Size = New System.Drawing.Size(120, 24)
        Me.optAllItems.TabIndex = 7
        Me.optAllItems.Text = "Whole Label File"
        '
        'lblFinishMessage
        '
        Me.lblFinishMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishMessage.Location = New System.Drawing.Point(9, 8)
        Me.lblFinishMessage.Name = "lblFinishMessage"
        Me.lblFinishMessage.Size = New System.Drawing.Size(328, 48)
        Me.lblFinishMessage.TabIndex = 7
        Me.lblFinishMessage.Text = "Merge the labels with the currently open label file..."
        '
        'DuplicatePanel
        '
        Me.DuplicatePanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DuplicatePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DuplicatePanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtDuplicateText, Me.buttDuplicateCancel, Me.buttAdd, Me.buttReplace})
        Me.DuplicatePanel.Location = New System.Drawing.Point(8, 24)
        Me.DuplicatePanel.Name = "DuplicatePanel"
        Me.DuplicatePanel.Size = New System.Drawing.Size(328, 82)
        Me.DuplicatePanel.TabIndex = 8
        '
        'txtDuplicateText
        '
        Me.txtDuplicateText.Location = New System.Drawing.Point(24, 8)
        Me.txtDuplicateText.Name = "txtDuplicateText"
        Me.txtDuplicateText.Size = New System.Drawing.Size(280, 32)
        Me.txtDuplicateText.TabIndex = 3
        '
        'buttDuplicateCancel
        '
        Me.buttDuplicateCancel.Location = New System.Drawing.Point(230, 48)
        Me.buttDuplicateCancel.Name = "buttDuplicateCancel"
        Me.buttDuplicateCancel.TabIndex = 2
        Me.buttDuplicateCancel.Text = "Skip"
        '
        'buttAdd
        '
        Me.buttAdd.Location = New System.Drawing.Point(128, 48)
        Me.buttAdd.Name = "buttAdd"
        Me.buttAdd.TabIndex = 1
        Me.buttAdd.Text = "Add"
        '
        'buttReplace
        '
        Me.buttReplace.Location = New System.Drawing.Point(24, 48)
        Me.buttReplace.Name = "buttReplace"
        Me.buttReplace.TabIndex = 0
        Me.buttReplace.Text = "Replace"
        '
        'MergeProgressBar
        '
        Me.MergeProgressBar.Location = New System.Drawing.Point(8, 142)
        Me.MergeProgressBar.Name = "MergeProgressBar"
        Me.MergeProgressBar.Size = New System.Drawing.Size(328, 16)
        Me.MergeProgressBar.TabIndex = 9
        '
        'frmMerge
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(346, 165)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DuplicatePanel, Me.MergeProgressBar, Me.lblFinishMessage, Me.grpOptions, Me.buttCancel, Me.buttNext})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMerge"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Tasks 1.3 - Merge Label File"
        Me.TopMost = True
        Me.grpOptions.ResumeLayout(False)
        Me.DuplicatePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
