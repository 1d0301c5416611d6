Partial Class frmListWindow
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmListWindow))
    Me.SelectedLabelsGrid = New System.Windows.Forms.DataGrid
    Me.MergeContextMenu = New System.Windows.Forms.ContextMenu
    Me.mnuMergeContextSelect = New System.Windows.Forms.MenuItem
    Me.MergeContextMenuSelect = New System.Windows.Forms.MenuItem
    Me.MergeContextMenuDeselect = New System.Windows.Forms.MenuItem
    Me.frmMergeContextSort = New System.Windows.Forms.MenuItem
    Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
    Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
    Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
    Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
    Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
    Me.buttSelectAll = New System.Windows.Forms.Button
    Me.buttOk = New System.Windows.Forms.Button
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.buttCancel = New System.Windows.Forms.Button
    Me.LoadProgressBar = New System.Windows.Forms.ProgressBar
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Label1 = New System.Windows.Forms.Label
    Me.lblLabelCount = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.lblNumberSelected = New System.Windows.Forms.Label
    Me.Panel3 = New System.Windows.Forms.Panel
    CType(Me.SelectedLabelsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'SelectedLabelsGrid
    '
    Me.SelectedLabelsGrid.AllowSorting = False
    Me.SelectedLabelsGrid.ContextMenu = Me.MergeContextMenu
    Me.SelectedLabelsGrid.DataMember = ""
    Me.SelectedLabelsGrid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SelectedLabelsGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
    Me.SelectedLabelsGrid.Location = New System.Drawing.Point(10, 4)
    Me.SelectedLabelsGrid.Name = "SelectedLabelsGrid"
    Me.SelectedLabelsGrid.PreferredColumnWidth = 120
    Me.SelectedLabelsGrid.ReadOnly = True
    Me.SelectedLabelsGrid.RowHeaderWidth = 50
    Me.SelectedLabelsGrid.Size = New System.Drawing.Size(534, 352)
    Me.SelectedLabelsGrid.TabIndex = 13
    Me.SelectedLabelsGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
    Me.ToolTip1.SetToolTip(Me.SelectedLabelsGrid, "Right click for menu")
    '
    'MergeContextMenu
    '
    Me.MergeContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMergeContextSelect, Me.frmMergeContextSort})
    '
    'mnuMergeContextSelect
    '
    Me.mnuMergeContextSelect.Index = 0
    Me.mnuMergeContextSelect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MergeContextMenuSelect, Me.MergeContextMenuDeselect})
    Me.mnuMergeContextSelect.Text = "Merge.."
    '
    'MergeContextMenuSelect
    '
    Me.MergeContextMenuSelect.Index = 0
    Me.MergeContextMenuSelect.Text = "Select For Merge"
    '
    'MergeContextMenuDeselect
    '
    Me.MergeContextMenuDeselect.Index = 1
    Me.MergeContextMenuDeselect.Text = "Deselect For Merge"
    '
    'frmMergeContextSort
    '
    Me.frmMergeContextSort.Index = 1
    Me.frmMergeContextSort.Text = "Sort All By Description"
    '
    'DataGridTableStyle1
    '
    Me.DataGridTableStyle1.AllowSorting = False
    Me.DataGridTableStyle1.DataGrid = Me.SelectedLabelsGrid
    Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4})
    Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
    Me.DataGridTableStyle1.MappingName = ""
    '
    'DataGridTextBoxColumn1
    '
    Me.DataGridTextBoxColumn1.Format = ""
    Me.DataGridTextBoxColumn1.FormatInfo = Nothing
    Me.DataGridTextBoxColumn1.MappingName = ""
    Me.DataGridTextBoxColumn1.Width = 75
    '
    'DataGridTextBoxColumn2
    '
    Me.DataGridTextBoxColumn2.Format = ""
    Me.DataGridTextBoxColumn2.FormatInfo = Nothing
    Me.DataGridTextBoxColumn2.MappingName = ""
    Me.DataGridTextBoxColumn2.Width = 75
    '
    'DataGridTextBoxColumn3
    '
    Me.DataGridTextBoxColumn3.Format = ""
    Me.DataGridTextBoxColumn3.FormatInfo = Nothing
    Me.DataGridTextBoxColumn3.MappingName = ""
    Me.DataGridTextBoxColumn3.Width = 75
    '
    'DataGridTextBoxColumn4
    '
    Me.DataGridTextBoxColumn4.Format = ""
    Me.DataGridTextBoxColumn4.FormatInfo = Nothing
    Me.DataGridTextBoxColumn4.MappingName = ""
    Me.DataGridTextBoxColumn4.Width = 75
    '
    'buttSelectAll
    '
    Me.buttSelectAll.BackColor = System.Drawing.SystemColors.ControlLight
    Me.buttSelectAll.Location = New System.Drawing.Point(448, 426)
    Me.buttSelectAll.Name = "buttSelectAll"
    Me.buttSelectAll.Size = New System.Drawing.Size(96, 24)
    Me.buttSelectAll.TabIndex = 17
    Me.buttSelectAll.Text = "Select All"
    Me.ToolTip1.SetToolTip(Me.buttSelectAll, "Select all items in the list")
    Me.buttSelectAll.Visible = False
    '
    'buttOk
    '
    Me.buttOk.BackColor = System.Drawing.SystemColors.ControlLight
    Me.buttOk.Location = New System.Drawing.Point(10, 426)
    Me.buttOk.Name = "buttOk"
    Me.buttOk.Size = New System.Drawing.Size(96, 24)
    Me.buttOk.TabIndex = 18
    Me.buttOk.Text = "OK"
    Me.ToolTip1.SetToolTip(Me.buttOk, "Finish selection and continue")
    Me.buttOk.Visible = False
    '
    'Panel2
    '
    Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel2.Location = New System.Drawing.Point(8, 370)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(536, 4)
    Me.Panel2.TabIndex = 20
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel1.Location = New System.Drawing.Point(8, 366)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(536, 4)
    Me.Panel1.TabIndex = 19
    '
    'buttCancel
    '
    Me.buttCancel.BackColor = System.Drawing.SystemColors.ControlLight
    Me.buttCancel.Location = New System.Drawing.Point(236, 426)
    Me.buttCancel.Name = "buttCancel"
    Me.buttCancel.Size = New System.Drawing.Size(96, 24)
    Me.buttCancel.TabIndex = 21
    Me.buttCancel.Text = "CANCEL"
    Me.ToolTip1.SetToolTip(Me.buttCancel, "Finish selection and cancel merge")
    '
    'LoadProgressBar
    '
    Me.LoadProgressBar.Location = New System.Drawing.Point(8, 380)
    Me.LoadProgressBar.Name = "LoadProgressBar"
    Me.LoadProgressBar.Size = New System.Drawing.Size(108, 8)
    Me.LoadProgressBar.TabIndex = 22
    Me.ToolTip1.SetToolTip(Me.LoadProgressBar, "List loading progress")
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(10, 394)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(106, 16)
    Me.Label1.TabIndex = 23
    Me.Label1.Text = "Number Of Labels :"
    '
    'lblLabelCount
    '
    Me.lblLabelCount.Location = New System.Drawing.Point(122, 394)
    Me.lblLabelCount.Name = "lblLabelCount"
    Me.lblLabelCount.Size = New System.Drawing.Size(100, 16)
    Me.lblLabelCount.TabIndex = 24
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(342, 394)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(98, 16)
    Me.Label2.TabIndex = 25
    Me.Label2.Text = "Number Selected :"
    '
    'lblNumberSelected
    '
    Me.lblNumberSelected.Location = New System.Drawing.Point(448, 394)
    Me.lblNumberSelected.Name = "lblNumberSelected"
    Me.lblNumberSelected.Size = New System.Drawing.Size(96, 16)
    Me.lblNumberSelected.TabIndex = 26
    '
    'Panel3
    '
    Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel3.Location = New System.Drawing.Point(9, 414)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(536, 4)
    Me.Panel3.TabIndex = 27
    '
    'frmListWindow
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(554, 453)
    Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel3, Me.lblNumberSelected, Me.Label2, Me.lblLabelCount, Me.Label1, Me.LoadProgressBar, Me.buttCancel, Me.Panel2, Me.Panel1, Me.buttOk, Me.buttSelectAll, Me.SelectedLabelsGrid})
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmListWindow"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Select Labels To Merge"
    Me.TopMost = True
    CType(Me.SelectedLabelsGrid, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents SelectedLabelsGrid As System.Windows.Forms.DataGrid
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents buttSelectAll As System.Windows.Forms.Button
  Friend WithEvents MergeContextMenu As System.Windows.Forms.ContextMenu
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents mnuMergeContextSelect As System.Windows.Forms.MenuItem
  Friend WithEvents frmMergeContextSort As System.Windows.Forms.MenuItem
  Friend WithEvents lblLabelCount As System.Windows.Forms.Label
  Friend WithEvents lblNumberSelected As System.Windows.Forms.Label
  Friend WithEvents LoadProgressBar As System.Windows.Forms.ProgressBar
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents MergeContextMenuSelect As System.Windows.Forms.MenuItem
  Friend WithEvents buttOk As System.Windows.Forms.Button
  Friend WithEvents MergeContextMenuDeselect As System.Windows.Forms.MenuItem
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
  Friend WithEvents buttCancel As System.Windows.Forms.Button
  Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
  Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn

#End Region

End Class
