Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.mnuFileSave = New System.Windows.Forms.MenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuFileClose = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuFileMerge = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuFilePrint = New System.Windows.Forms.MenuItem
        Me.mnuFilePrintLabels = New System.Windows.Forms.MenuItem
        Me.mnuFilePrintProductList = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuEditUndo = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuEditSelectAll = New System.Windows.Forms.MenuItem
        Me.mnuEditDelete = New System.Windows.Forms.MenuItem
        Me.mnuEditFind = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuEditChangeAllLabelTypes = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuToolsImport = New System.Windows.Forms.MenuItem
        Me.mnuToolsExport = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuOptionsUnitPricing = New System.Windows.Forms.MenuItem
        Me.mnuOptionsBarcode = New System.Windows.Forms.MenuItem
        Me.mnuOptionsPackSize = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuOptionsAutoSave = New System.Windows.Forms.MenuItem
        Me.mnuOptionsUseLabelDefault = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuOptionsPrintLabelPaper = New System.Windows.Forms.MenuItem
        Me.mnuDesign = New System.Windows.Forms.MenuItem
        Me.mnuDesignLabels = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpInterractiveHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuHelpImportExport = New System.Windows.Forms.MenuItem
        Me.mnuHelpLabelTasksDescription = New System.Windows.Forms.MenuItem
        Me.mnuHelpOrderRegisteredVersion = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.contextLabelList = New System.Windows.Forms.ContextMenu
        Me.mnucontextLabelListSelect = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListSelect_Select = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListSelect_Deselect = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListChangeQuantity = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListChangeType = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListChangeTypeTo0 = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListChangeTypeTo1 = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListChangeTypeTo2 = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListChangeTypeTo3 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListSort = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListFind = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnucontextLabelListUndo = New System.Windows.Forms.MenuItem
        Me.contextChangeAll = New System.Windows.Forms.ContextMenu
        Me.contextChangeAllPrint = New System.Windows.Forms.MenuItem
        Me.contextChangeAllSelect = New System.Windows.Forms.MenuItem
        Me.contextChangeAllQuantity = New System.Windows.Forms.MenuItem
        Me.contextChangeAllLabelType = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.contextChangeAllSort = New System.Windows.Forms.MenuItem
        Me.DetailsGroup = New System.Windows.Forms.GroupBox
        Me.DetailLabel1 = New System.Windows.Forms.Label
        Me.txtProductName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProductCode = New System.Windows.Forms.TextBox
        Me.DetailLabel2 = New System.Windows.Forms.Label
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.DetailLabel3 = New System.Windows.Forms.Label
        Me.txtRSPrice = New System.Windows.Forms.TextBox
        Me.DetailLabel4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPackSize = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVAT = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBinLocation = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboType = New System.Windows.Forms.ComboBox
        Me.DetailLabel7 = New System.Windows.Forms.Label
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPromoStart = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPromoEnd = New System.Windows.Forms.TextBox
        Me.DetailLabel5 = New System.Windows.Forms.Label
        Me.txtQuantityToPrint = New System.Windows.Forms.TextBox
        Me.checkSelectedForPrinting = New System.Windows.Forms.CheckBox
        Me.butt_Add = New System.Windows.Forms.Button
        Me.butt_Change = New System.Windows.Forms.Button
        Me.butt_Cancel = New System.Windows.Forms.Button
        Me.LabelListGroup = New System.Windows.Forms.GroupBox
        Me.SelectedLabelsGrid = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.butt_SelectAll = New System.Windows.Forms.Button
        Me.butt_Delete = New System.Windows.Forms.Button
        Me.butt_FindLabel = New System.Windows.Forms.Button
        Me.butt_Preview = New System.Windows.Forms.Button
        Me.butt_PrintLabels = New System.Windows.Forms.Button
        Me.lblLabelSummary = New System.Windows.Forms.Label
        Me.SummaryPanel = New System.Windows.Forms.Panel
        Me.lblSummaryProductName = New System.Windows.Forms.Label
        Me.lblSummaryPrice = New System.Windows.Forms.Label
        Me.lblSummaryRSP = New System.Windows.Forms.Label
        Me.lblSummaryPackSize = New System.Windows.Forms.Label
        Me.lblSummaryVATrate = New System.Windows.Forms.Label
        Me.lblSummaryBarcode = New System.Windows.Forms.Label
        Me.lblSummaryProductCode = New System.Windows.Forms.Label
        Me.lblSummaryBINlocation = New System.Windows.Forms.Label
        Me.lblSummaryPromoStart = New System.Windows.Forms.Label
        Me.lblSummaryPromoEnd = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblTotalLabel = New System.Windows.Forms.Label
        Me.lblLabelTotal = New System.Windows.Forms.Label
        Me.lblTotalSelectedLabel = New System.Windows.Forms.Label
        Me.lblSelectedTotal = New System.Windows.Forms.Label
        Me.ListProgressBar = New System.Windows.Forms.ProgressBar
        Me.lblHelpOnOff = New System.Windows.Forms.Label
        Me.CompanyLogo = New System.Windows.Forms.PictureBox
        Me.Help11 = New System.Windows.Forms.Panel
        Me.HelpIcon = New System.Windows.Forms.PictureBox
        Me.lblHelpHeader = New System.Windows.Forms.Label
        Me.lblHelpTitle = New System.Windows.Forms.Label
        Me.lblHelpContext = New System.Windows.Forms.Label
        Me.help00 = New System.Windows.Forms.PictureBox
        Me.help01 = New System.Windows.Forms.Label
        Me.buttHelpOff = New System.Windows.Forms.Button
        Me.IdlePanel = New System.Windows.Forms.Panel
        Me.ProductPicture = New System.Windows.Forms.PictureBox
        Me.EvaluationPicture = New System.Windows.Forms.PictureBox
        Me.AppTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AutoSaveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ScrollGridTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.MergeFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ExportFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DetailsGroup.SuspendLayout()
        Me.LabelListGroup.SuspendLayout()
        CType(Me.SelectedLabelsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SummaryPanel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Help11.SuspendLayout()
        Me.IdlePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuTools, Me.mnuOptions, Me.mnuDesign, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileClose, Me.MenuItem1, Me.mnuFileMerge, Me.MenuItem2, Me.mnuFilePrint, Me.MenuItem3, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuFileOpen.Text = "&Open..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Index = 2
        Me.mnuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Index = 3
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Index = 4
        Me.mnuFileClose.Text = "&Close"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'mnuFileMerge
        '
        Me.mnuFileMerge.Index = 6
        Me.mnuFileMerge.Text = "&Merge..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Text = "-"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Index = 8
        Me.mnuFilePrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFilePrintLabels, Me.mnuFilePrintProductList})
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFilePrintLabels
        '
        Me.mnuFilePrintLabels.Enabled = False
        Me.mnuFilePrintLabels.Index = 0
        Me.mnuFilePrintLabels.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuFilePrintLabels.Text = "Print &Labels..."
        '
        'mnuFilePrintProductList
        '
        Me.mnuFilePrintProductList.Enabled = False
        Me.mnuFilePrintProductList.Index = 1
        Me.mnuFilePrintProductList.Text = "Print Product &List..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 9
        Me.MenuItem3.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 10
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditUndo, Me.MenuItem4, Me.mnuEditSelectAll, Me.mnuEditDelete, Me.mnuEditFind, Me.MenuItem5, Me.mnuEditChangeAllLabelTypes})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Enabled = False
        Me.mnuEditUndo.Index = 0
        Me.mnuEditUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.mnuEditUndo.Text = "Undo"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Enabled = False
        Me.mnuEditSelectAll.Index = 2
        Me.mnuEditSelectAll.Text = "Select All Labels For Printing"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Enabled = False
        Me.mnuEditDelete.Index = 3
        Me.mnuEditDelete.Text = "Delete Selected Labels"
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Enabled = False
        Me.mnuEditFind.Index = 4
        Me.mnuEditFind.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuEditFind.Text = "Find Label..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "-"
        '
        'mnuEditChangeAllLabelTypes
        '
        Me.mnuEditChangeAllLabelTypes.Index = 6
        Me.mnuEditChangeAllLabelTypes.Text = "Change All Label Types"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 2
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsImport, Me.mnuToolsExport})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsImport
        '
        Me.mnuToolsImport.Index = 0
        Me.mnuToolsImport.Text = "Import"
        '
        'mnuToolsExport
        '
        Me.mnuToolsExport.Enabled = False
        Me.mnuToolsExport.Index = 1
        Me.mnuToolsExport.Text = "Export"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 3
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptionsUnitPricing, Me.mnuOptionsBarcode, Me.mnuOptionsPackSize, Me.MenuItem6, Me.mnuOptionsAutoSave, Me.mnuOptionsUseLabelDefault, Me.MenuItem7, Me.mnuOptionsPrintLabelPaper})
        Me.mnuOptions.Text = "Options"
        '
        'mnuOptionsUnitPricing
        '
        Me.mnuOptionsUnitPricing.Checked = True
        Me.mnuOptionsUnitPricing.Index = 0
        Me.mnuOptionsUnitPricing.Text = "Unit Pricing"
        '
        'mnuOptionsBarcode
        '
        Me.mnuOptionsBarcode.Checked = True
        Me.mnuOptionsBarcode.Index = 1
        Me.mnuOptionsBarcode.Text = "Barcode"
        '
        'mnuOptionsPackSize
        '
        Me.mnuOptionsPackSize.Checked = True
        Me.mnuOptionsPackSize.Index = 2
        Me.mnuOptionsPackSize.Text = "Pack Size"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'mnuOptionsAutoSave
        '
        Me.mnuOptionsAutoSave.Enabled = False
        Me.mnuOptionsAutoSave.Index = 4
        Me.mnuOptionsAutoSave.Text = "Auto Save"
        '
        'mnuOptionsUseLabelDefault
        '
        Me.mnuOptionsUseLabelDefault.Index = 5
        Me.mnuOptionsUseLabelDefault.Text = "Use Label Default"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'mnuOptionsPrintLabelPaper
        '
        Me.mnuOptionsPrintLabelPaper.Index = 7
        Me.mnuOptionsPrintLabelPaper.Text = "Print Label Paper"
        '
        'mnuDesign
        '
        Me.mnuDesign.Index = 4
        Me.mnuDesign.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDesignLabels})
        Me.mnuDesign.Text = "&Design"
        Me.mnuDesign.Visible = False
        '
        'mnuDesignLabels
        '
        Me.mnuDesignLabels.Index = 0
        Me.mnuDesignLabels.Text = "&Design Labels..."
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 5
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpInterractiveHelp, Me.MenuItem8, Me.mnuHelpImportExport, Me.mnuHelpLabelTasksDescription, Me.mnuHelpOrderRegisteredVersion, Me.MenuItem11, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpInterractiveHelp
        '
        Me.mnuHelpInterractiveHelp.Index = 0
        Me.mnuHelpInterractiveHelp.Text = "&Interactive Help"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "-"
        '
        'mnuHelpImportExport
        '
        Me.mnuHelpImportExport.Index = 2
        Me.mnuHelpImportExport.Text = "Import / &Export Help"
        '
        'mnuHelpLabelTasksDescription
        '
        Me.mnuHelpLabelTasksDescription.Index = 3
        Me.mnuHelpLabelTasksDescription.Text = "Label Tasks &Description"
        '
        'mnuHelpOrderRegisteredVersion
        '
        Me.mnuHelpOrderRegisteredVersion.Index = 4
        Me.mnuHelpOrderRegisteredVersion.Text = "&Order Registered Version..."
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 5
        Me.MenuItem11.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 6
        Me.mnuHelpAbout.Text = "&About Label Tasks..."
        '
        'contextLabelList
        '
        Me.contextLabelList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnucontextLabelListSelect, Me.mnucontextLabelListChangeQuantity, Me.mnucontextLabelListChangeType, Me.MenuItem12, Me.mnucontextLabelListSort, Me.mnucontextLabelListFind, Me.MenuItem13, Me.mnucontextLabelListDelete, Me.MenuItem14, Me.mnucontextLabelListUndo})
        '
        'mnucontextLabelListSelect
        '
        Me.mnucontextLabelListSelect.Index = 0
        Me.mnucontextLabelListSelect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnucontextLabelListSelect_Select, Me.mnucontextLabelListSelect_Deselect})
        Me.mnucontextLabelListSelect.Text = "Select For Printing"
        '
        'mnucontextLabelListSelect_Select
        '
        Me.mnucontextLabelListSelect_Select.Index = 0
        Me.mnucontextLabelListSelect_Select.Text = "Select Highlighted Labels"
        '
        'mnucontextLabelListSelect_Deselect
        '
        Me.mnucontextLabelListSelect_Deselect.Index = 1
        Me.mnucontextLabelListSelect_Deselect.Text = "Deselect Highlighted Labels"
        '
        'mnucontextLabelListChangeQuantity
        '
        Me.mnucontextLabelListChangeQuantity.Index = 1
        Me.mnucontextLabelListChangeQuantity.Text = "Change Quantity..."
        '
        'mnucontextLabelListChangeType
        '
        Me.mnucontextLabelListChangeType.Index = 2
        Me.mnucontextLabelListChangeType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnucontextLabelListChangeTypeTo0, Me.mnucontextLabelListChangeTypeTo1, Me.mnucontextLabelListChangeTypeTo2, Me.mnucontextLabelListChangeTypeTo3})
        Me.mnucontextLabelListChangeType.Text = "Change Label Type"
        '
        'mnucontextLabelListChangeTypeTo0
        '
        Me.mnucontextLabelListChangeTypeTo0.Index = 0
        Me.mnucontextLabelListChangeTypeTo0.Text = "Type 0 - Extra Large"
        '
        'mnucontextLabelListChangeTypeTo1
        '
        Me.mnucontextLabelListChangeTypeTo1.Index = 1
        Me.mnucontextLabelListChangeTypeTo1.Text = "Type 1 - Large"
        '
        'mnucontextLabelListChangeTypeTo2
        '
        Me.mnucontextLabelListChangeTypeTo2.Index = 2
        Me.mnucontextLabelListChangeTypeTo2.Text = "Type 2 - Medium"
        '
        'mnucontextLabelListChangeTypeTo3
        '
        Me.mnucontextLabelListChangeTypeTo3.Index = 3
        Me.mnucontextLabelListChangeTypeTo3.Text = "Type 3 - Small"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "-"
        '
        'mnucontextLabelListSort
        '
        Me.mnucontextLabelListSort.Index = 4
        Me.mnucontextLabelListSort.Text = "Sort All By Description"
        '
        'mnucontextLabelListFind
        '
        Me.mnucontextLabelListFind.Index = 5
        Me.mnucontextLabelListFind.Text = "Find Label..."
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 6
        Me.MenuItem13.Text = "-"
        '
        'mnucontextLabelListDelete
        '
        Me.mnucontextLabelListDelete.Index = 7
        Me.mnucontextLabelListDelete.Text = "Delete Highlighted Labels"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 8
        Me.MenuItem14.Text = "-"
        '
        'mnucontextLabelListUndo
        '
        Me.mnucontextLabelListUndo.Enabled = False
        Me.mnucontextLabelListUndo.Index = 9
        Me.mnucontextLabelListUndo.Text = "Undo"
        '
        'contextChangeAll
        '
        Me.contextChangeAll.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.contextChangeAllPrint, Me.contextChangeAllQuantity, Me.contextChangeAllLabelType, Me.MenuItem17, Me.contextChangeAllSort})
        '
        'contextChangeAllPrint
        '
        Me.contextChangeAllPrint.Index = 0
        Me.contextChangeAllPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.contextChangeAllSelect})
        Me.contextChangeAllPrint.Text = "Printing Selection"
        '
        'contextChangeAllSelect
        '
        Me.contextChangeAllSelect.Index = 0
        Me.contextChangeAllSelect.Text = "Select All Labels For Printing"
        '
        'contextChangeAllQuantity
        '
        Me.contextChangeAllQuantity.Index = 1
        Me.contextChangeAllQuantity.Text = "Change Quantity Of All Labels..."
        '
        'contextChangeAllLabelType
        '
        Me.contextChangeAllLabelType.Index = 2
        Me.contextChangeAllLabelType.Text = "Change Label Type Of All Labels..."
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 3
        Me.MenuItem17.Text = "-"
        '
        'contextChangeAllSort
        '
        Me.contextChangeAllSort.Index = 4
        Me.contextChangeAllSort.Text = "Sort All By Description"
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.DetailLabel1, Me.txtProductName, Me.Label1, Me.txtProductCode, Me.DetailLabel2, Me.lblCurrency, Me.txtPrice, Me.DetailLabel3, Me.txtRSPrice, Me.DetailLabel4, Me.Label6, Me.txtPackSize, Me.Label3, Me.txtVAT, Me.Label4, Me.txtBinLocation, Me.Label2, Me.ComboType, Me.DetailLabel7, Me.txtBarcode, Me.Label5, Me.txtPromoStart, Me.Label7, Me.txtPromoEnd, Me.DetailLabel5, Me.txtQuantityToPrint, Me.checkSelectedForPrinting, Me.butt_Add, Me.butt_Change, Me.butt_Cancel})
        Me.DetailsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroup.Location = New System.Drawing.Point(8, 34)
        Me.DetailsGroup.Name = "DetailsGroup"
        Me.DetailsGroup.Size = New System.Drawing.Size(388, 272)
        Me.DetailsGroup.TabIndex = 0
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Label Details"
        '
        'DetailLabel1
        '
        Me.DetailLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel1.Location = New System.Drawing.Point(8, 22)
        Me.DetailLabel1.Name = "DetailLabel1"
        Me.DetailLabel1.Size = New System.Drawing.Size(100, 16)
        Me.DetailLabel1.TabIndex = 0
        Me.DetailLabel1.Text = "Product Name :"
        '
        'txtProductName
        '
        Me.txtProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductName.Location = New System.Drawing.Point(112, 20)
        Me.txtProductName.MaxLength = 35
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Size = New System.Drawing.Size(264, 20)
        Me.txtProductName.TabIndex = 1
        Me.txtProductName.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Product Code :"
        '
        'txtProductCode
        '
        Me.txtProductCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProductCode.Location = New System.Drawing.Point(112, 44)
        Me.txtProductCode.MaxLength = 6
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(80, 20)
        Me.txtProductCode.TabIndex = 3
        Me.txtProductCode.Text = ""
        '
        'DetailLabel2
        '
        Me.DetailLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel2.Location = New System.Drawing.Point(8, 70)
        Me.DetailLabel2.Name = "DetailLabel2"
        Me.DetailLabel2.Size = New System.Drawing.Size(100, 16)
        Me.DetailLabel2.TabIndex = 4
        Me.DetailLabel2.Text = "WS Price :"
        '
        'lblCurrency
        '
        Me.lblCurrency.Location = New System.Drawing.Point(112, 70)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(16, 16)
        Me.lblCurrency.TabIndex = 5
        Me.lblCurrency.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(130, 68)
        Me.txtPrice.MaxLength = 8
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(80, 20)
        Me.txtPrice.TabIndex = 6
        Me.txtPrice.Text = ""
        '
        'DetailLabel3
        '
        Me.DetailLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel3.Location = New System.Drawing.Point(8, 94)
        Me.DetailLabel3.Name = "DetailLabel3"
        Me.DetailLabel3.Size = New System.Drawing.Size(100, 16)
        Me.DetailLabel3.TabIndex = 7
        Me.DetailLabel3.Text = "RS Price :"
        '
        'txtRSPrice
        '
        Me.txtRSPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRSPrice.Location = New System.Drawing.Point(130, 92)
        Me.txtRSPrice.MaxLength = 8
        Me.txtRSPrice.Name = "txtRSPrice"
        Me.txtRSPrice.Size = New System.Drawing.Size(80, 20)
        Me.txtRSPrice.TabIndex = 8
        Me.txtRSPrice.Text = ""
        '
        'DetailLabel4
        '
        Me.DetailLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel4.Location = New System.Drawing.Point(216, 94)
        Me.DetailLabel4.Name = "DetailLabel4"
        Me.DetailLabel4.Size = New System.Drawing.Size(160, 16)
        Me.DetailLabel4.TabIndex = 9
        Me.DetailLabel4.Text = "(retail selling price)"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Pack Size :"
        '
        'txtPackSize
        '
        Me.txtPackSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackSize.Location = New System.Drawing.Point(112, 116)
        Me.txtPackSize.MaxLength = 10
        Me.txtPackSize.Name = "txtPackSize"
        Me.txtPackSize.Size = New System.Drawing.Size(88, 20)
        Me.txtPackSize.TabIndex = 11
        Me.txtPackSize.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(208, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "VAT Rate % :"
        '
        'txtVAT
        '
        Me.txtVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVAT.Location = New System.Drawing.Point(292, 116)
        Me.txtVAT.MaxLength = 5
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(56, 20)
        Me.txtVAT.TabIndex = 13
        Me.txtVAT.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(208, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Bin Location :"
        '
        'txtBinLocation
        '
        Me.txtBinLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBinLocation.Location = New System.Drawing.Point(292, 44)
        Me.txtBinLocation.MaxLength = 5
        Me.txtBinLocation.Name = "txtBinLocation"
        Me.txtBinLocation.Size = New System.Drawing.Size(56, 20)
        Me.txtBinLocation.TabIndex = 15
        Me.txtBinLocation.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Label Type :"
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboType.Items.AddRange(New Object() {"[No Type]", "0 X-Large", "1 Large", "2 Medium", "3 Small"})
        Me.ComboType.Location = New System.Drawing.Point(112, 140)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(120, 21)
        Me.ComboType.TabIndex = 17
        '
        'DetailLabel7
        '
        Me.DetailLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel7.Location = New System.Drawing.Point(8, 166)
        Me.DetailLabel7.Name = "DetailLabel7"
        Me.DetailLabel7.Size = New System.Drawing.Size(100, 16)
        Me.DetailLabel7.TabIndex = 18
        Me.DetailLabel7.Text = "Barcode :"
        '
        'txtBarcode
        '
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(112, 164)
        Me.txtBarcode.MaxLength = 37
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(264, 20)
        Me.txtBarcode.TabIndex = 19
        Me.txtBarcode.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Promo Start :"
        '
        'txtPromoStart
        '
        Me.txtPromoStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPromoStart.Location = New System.Drawing.Point(112, 188)
        Me.txtPromoStart.MaxLength = 6
        Me.txtPromoStart.Name = "txtPromoStart"
        Me.txtPromoStart.Size = New System.Drawing.Size(64, 20)
        Me.txtPromoStart.TabIndex = 21
        Me.txtPromoStart.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(208, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Promo End :"
        '
        'txtPromoEnd
        '
        Me.txtPromoEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPromoEnd.Location = New System.Drawing.Point(292, 188)
        Me.txtPromoEnd.MaxLength = 6
        Me.txtPromoEnd.Name = "txtPromoEnd"
        Me.txtPromoEnd.Size = New System.Drawing.Size(64, 20)
        Me.txtPromoEnd.TabIndex = 23
        Me.txtPromoEnd.Text = ""
        '
        'DetailLabel5
        '
        Me.DetailLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel5.Location = New System.Drawing.Point(8, 214)
        Me.DetailLabel5.Name = "DetailLabel5"
        Me.DetailLabel5.Size = New System.Drawing.Size(100, 16)
        Me.DetailLabel5.TabIndex = 24
        Me.DetailLabel5.Text = "Qty To Print :"
        '
        'txtQuantityToPrint
        '
        Me.txtQuantityToPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantityToPrint.Location = New System.Drawing.Point(112, 212)
        Me.txtQuantityToPrint.MaxLength = 2
        Me.txtQuantityToPrint.Name = "txtQuantityToPrint"
        Me.txtQuantityToPrint.Size = New System.Drawing.Size(40, 20)
        Me.txtQuantityToPrint.TabIndex = 25
        Me.txtQuantityToPrint.Text = ""
        '
        'checkSelectedForPrinting
        '
        Me.checkSelectedForPrinting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkSelectedForPrinting.Location = New System.Drawing.Point(208, 212)
        Me.checkSelectedForPrinting.Name = "checkSelectedForPrinting"
        Me.checkSelectedForPrinting.Size = New System.Drawing.Size(168, 20)
        Me.checkSelectedForPrinting.TabIndex = 26
        Me.checkSelectedForPrinting.Text = "Selected For Printing"
        '
        'butt_Add
        '
        Me.butt_Add.Location = New System.Drawing.Point(8, 240)
        Me.butt_Add.Name = "butt_Add"
        Me.butt_Add.Size = New System.Drawing.Size(116, 24)
        Me.butt_Add.TabIndex = 27
        Me.butt_Add.Text = "ADD"
        Me.ToolTip1.SetToolTip(Me.butt_Add, "Add these details to the Label List")
        '
        'butt_Change
        '
        Me.butt_Change.Enabled = False
        Me.butt_Change.Location = New System.Drawing.Point(136, 240)
        Me.butt_Change.Name = "butt_Change"
        Me.butt_Change.Size = New System.Drawing.Size(116, 24)
        Me.butt_Change.TabIndex = 28
        Me.butt_Change.Text = "UPDATE"
        Me.ToolTip1.SetToolTip(Me.butt_Change, "Update the label chosen in the Label List")
        '
        'butt_Cancel
        '
        Me.butt_Cancel.Enabled = False
        Me.butt_Cancel.Location = New System.Drawing.Point(264, 240)
        Me.butt_Cancel.Name = "butt_Cancel"
        Me.butt_Cancel.Size = New System.Drawing.Size(112, 24)
        Me.butt_Cancel.TabIndex = 29
        Me.butt_Cancel.Text = "CLEAR"
        Me.ToolTip1.SetToolTip(Me.butt_Cancel, "Clear the Label Details boxes")
        '
        'LabelListGroup
        '
        Me.LabelListGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.SelectedLabelsGrid, Me.butt_SelectAll, Me.butt_Delete, Me.butt_FindLabel, Me.butt_Preview, Me.butt_PrintLabels})
        Me.LabelListGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelListGroup.Location = New System.Drawing.Point(404, 34)
        Me.LabelListGroup.Name = "LabelListGroup"
        Me.LabelListGroup.Size = New System.Drawing.Size(380, 272)
        Me.LabelListGroup.TabIndex = 1
        Me.LabelListGroup.TabStop = False
        Me.LabelListGroup.Text = "Label List"
        '
        'SelectedLabelsGrid
        '
        Me.SelectedLabelsGrid.AllowNavigation = False
        Me.SelectedLabelsGrid.AllowSorting = False
        Me.SelectedLabelsGrid.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedLabelsGrid.CaptionText = "Right click for menu, click 'Print' to tick a label"
        Me.SelectedLabelsGrid.ContextMenu = Me.contextLabelList
        Me.SelectedLabelsGrid.DataMember = ""
        Me.SelectedLabelsGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedLabelsGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectedLabelsGrid.Location = New System.Drawing.Point(8, 18)
        Me.SelectedLabelsGrid.Name = "SelectedLabelsGrid"
        Me.SelectedLabelsGrid.ParentRowsVisible = False
        Me.SelectedLabelsGrid.ReadOnly = True
        Me.SelectedLabelsGrid.RowHeaderWidth = 36
        Me.SelectedLabelsGrid.Size = New System.Drawing.Size(364, 188)
        Me.SelectedLabelsGrid.TabIndex = 0
        Me.SelectedLabelsGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.SelectedLabelsGrid, "Right click for menu")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.AllowSorting = False
        Me.DataGridTableStyle1.DataGrid = Me.SelectedLabelsGrid
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.DataGridTextBoxColumn1, Me.DataGridTextBoxColumn2, Me.DataGridTextBoxColumn3, Me.DataGridTextBoxColumn4, Me.DataGridTextBoxColumn5})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "ObjectListTable"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "No. "
        Me.DataGridTextBoxColumn1.MappingName = "No. "
        Me.DataGridTextBoxColumn1.Width = 40
        '
        'DataGridTextBoxColumn2
        '
        Me.DataGridTextBoxColumn2.Format = ""
        Me.DataGridTextBoxColumn2.FormatInfo = Nothing
        Me.DataGridTextBoxColumn2.HeaderText = "Description"
        Me.DataGridTextBoxColumn2.MappingName = "Description"
        Me.DataGridTextBoxColumn2.Width = 130
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "Qty"
        Me.DataGridTextBoxColumn3.MappingName = "Qty"
        Me.DataGridTextBoxColumn3.Width = 36
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "Label Type"
        Me.DataGridTextBoxColumn4.MappingName = "Label Type"
        Me.DataGridTextBoxColumn4.Width = 72
        '
        'DataGridTextBoxColumn5
        '
        Me.DataGridTextBoxColumn5.Format = ""
        Me.DataGridTextBoxColumn5.FormatInfo = Nothing
        Me.DataGridTextBoxColumn5.HeaderText = "Print"
        Me.DataGridTextBoxColumn5.MappingName = "Print"
        Me.DataGridTextBoxColumn5.Width = 40
        '
        'butt_SelectAll
        '
        Me.butt_SelectAll.Location = New System.Drawing.Point(8, 212)
        Me.butt_SelectAll.Name = "butt_SelectAll"
        Me.butt_SelectAll.Size = New System.Drawing.Size(116, 24)
        Me.butt_SelectAll.TabIndex = 1
        Me.butt_SelectAll.Text = "CHANGE ALL"
        Me.ToolTip1.SetToolTip(Me.butt_SelectAll, "Changes to the whole list")
        '
        'butt_Delete
        '
        Me.butt_Delete.Enabled = False
        Me.butt_Delete.Location = New System.Drawing.Point(132, 212)
        Me.butt_Delete.Name = "butt_Delete"
        Me.butt_Delete.Size = New System.Drawing.Size(116, 24)
        Me.butt_Delete.TabIndex = 2
        Me.butt_Delete.Text = "DELETE"
        Me.ToolTip1.SetToolTip(Me.butt_Delete, "Delete the highlighted labels")
        '
        'butt_FindLabel
        '
        Me.butt_FindLabel.Enabled = False
        Me.butt_FindLabel.Location = New System.Drawing.Point(256, 212)
        Me.butt_FindLabel.Name = "butt_FindLabel"
        Me.butt_FindLabel.Size = New System.Drawing.Size(116, 24)
        Me.butt_FindLabel.TabIndex = 3
        Me.butt_FindLabel.Text = "FIND"
        Me.ToolTip1.SetToolTip(Me.butt_FindLabel, "Find a label in the list")
        '
        'butt_Preview
        '
        Me.butt_Preview.Enabled = False
        Me.butt_Preview.Location = New System.Drawing.Point(8, 240)
        Me.butt_Preview.Name = "butt_Preview"
        Me.butt_Preview.Size = New System.Drawing.Size(116, 24)
        Me.butt_Preview.TabIndex = 4
        Me.butt_Preview.Text = "PRODUCT LIST"
        Me.ToolTip1.SetToolTip(Me.butt_Preview, "Show and print the product list")
        '
        'butt_PrintLabels
        '
        Me.butt_PrintLabels.Enabled = False
        Me.butt_PrintLabels.Location = New System.Drawing.Point(132, 240)
        Me.butt_PrintLabels.Name = "butt_PrintLabels"
        Me.butt_PrintLabels.Size = New System.Drawing.Size(240, 24)
        Me.butt_PrintLabels.TabIndex = 5
        Me.butt_PrintLabels.Text = "PRINT LABELS"
        Me.ToolTip1.SetToolTip(Me.butt_PrintLabels, "Print the labels selected for printing")
        '
        'lblLabelSummary
        '
        Me.lblLabelSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelSummary.Location = New System.Drawing.Point(8, 312)
        Me.lblLabelSummary.Name = "lblLabelSummary"
        Me.lblLabelSummary.Size = New System.Drawing.Size(240, 16)
        Me.lblLabelSummary.TabIndex = 2
        Me.lblLabelSummary.Text = "Label Summary"
        '
        'SummaryPanel
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.White
        Me.SummaryPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SummaryPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSummaryProductName, Me.lblSummaryPrice, Me.lblSummaryRSP, Me.lblSummaryPackSize, Me.lblSummaryVATrate, Me.lblSummaryBarcode, Me.lblSummaryProductCode, Me.lblSummaryBINlocation, Me.lblSummaryPromoStart, Me.lblSummaryPromoEnd})
        Me.SummaryPanel.Location = New System.Drawing.Point(8, 330)
        Me.SummaryPanel.Name = "SummaryPanel"
        Me.SummaryPanel.Size = New System.Drawing.Size(240, 198)
        Me.SummaryPanel.TabIndex = 3
        '
        'lblSummaryProductName
        '
        Me.lblSummaryProductName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummaryProductName.Location = New System.Drawing.Point(6, 4)
        Me.lblSummaryProductName.Name = "lblSummaryProductName"
        Me.lblSummaryProductName.Size = New System.Drawing.Size(226, 18)
        Me.lblSummaryProductName.TabIndex = 0
        '
        'lblSummaryPrice
        '
        Me.lblSummaryPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummaryPrice.Location = New System.Drawing.Point(6, 22)
        Me.lblSummaryPrice.Name = "lblSummaryPrice"
        Me.lblSummaryPrice.Size = New System.Drawing.Size(226, 20)
        Me.lblSummaryPrice.TabIndex = 1
        '
        'lblSummaryRSP
        '
        Me.lblSummaryRSP.Location = New System.Drawing.Point(6, 44)
        Me.lblSummaryRSP.Name = "lblSummaryRSP"
        Me.lblSummaryRSP.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryRSP.TabIndex = 2
        '
        'lblSummaryPackSize
        '
        Me.lblSummaryPackSize.Location = New System.Drawing.Point(6, 60)
        Me.lblSummaryPackSize.Name = "lblSummaryPackSize"
        Me.lblSummaryPackSize.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryPackSize.TabIndex = 3
        '
        'lblSummaryVATrate
        '
        Me.lblSummaryVATrate.Location = New System.Drawing.Point(6, 76)
        Me.lblSummaryVATrate.Name = "lblSummaryVATrate"
        Me.lblSummaryVATrate.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryVATrate.TabIndex = 4
        '
        'lblSummaryBarcode
        '
        Me.lblSummaryBarcode.Location = New System.Drawing.Point(6, 92)
        Me.lblSummaryBarcode.Name = "lblSummaryBarcode"
        Me.lblSummaryBarcode.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryBarcode.TabIndex = 5
        '
        'lblSummaryProductCode
        '
        Me.lblSummaryProductCode.Location = New System.Drawing.Point(6, 108)
        Me.lblSummaryProductCode.Name = "lblSummaryProductCode"
        Me.lblSummaryProductCode.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryProductCode.TabIndex = 6
        '
        'lblSummaryBINlocation
        '
        Me.lblSummaryBINlocation.Location = New System.Drawing.Point(6, 124)
        Me.lblSummaryBINlocation.Name = "lblSummaryBINlocation"
        Me.lblSummaryBINlocation.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryBINlocation.TabIndex = 7
        '
        'lblSummaryPromoStart
        '
        Me.lblSummaryPromoStart.Location = New System.Drawing.Point(6, 140)
        Me.lblSummaryPromoStart.Name = "lblSummaryPromoStart"
        Me.lblSummaryPromoStart.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryPromoStart.TabIndex = 8
        '
        'lblSummaryPromoEnd
        '
        Me.lblSummaryPromoEnd.Location = New System.Drawing.Point(6, 156)
        Me.lblSummaryPromoEnd.Name = "lblSummaryPromoEnd"
        Me.lblSummaryPromoEnd.Size = New System.Drawing.Size(226, 14)
        Me.lblSummaryPromoEnd.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTotalLabel, Me.lblLabelTotal, Me.lblTotalSelectedLabel, Me.lblSelectedTotal, Me.ListProgressBar})
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(256, 312)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(140, 96)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "List Totals"
        '
        'lblTotalLabel
        '
        Me.lblTotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLabel.Location = New System.Drawing.Point(8, 20)
        Me.lblTotalLabel.Name = "lblTotalLabel"
        Me.lblTotalLabel.Size = New System.Drawing.Size(76, 16)
        Me.lblTotalLabel.TabIndex = 0
        Me.lblTotalLabel.Text = "Labels :"
        '
        'lblLabelTotal
        '
        Me.lblLabelTotal.Location = New System.Drawing.Point(84, 20)
        Me.lblLabelTotal.Name = "lblLabelTotal"
        Me.lblLabelTotal.Size = New System.Drawing.Size(48, 16)
        Me.lblLabelTotal.TabIndex = 1
        Me.lblLabelTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalSelectedLabel
        '
        Me.lblTotalSelectedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSelectedLabel.Location = New System.Drawing.Point(8, 40)
        Me.lblTotalSelectedLabel.Name = "lblTotalSelectedLabel"
        Me.lblTotalSelectedLabel.Size = New System.Drawing.Size(76, 16)
        Me.lblTotalSelectedLabel.TabIndex = 2
        Me.lblTotalSelectedLabel.Text = "To Print :"
        '
        'lblSelectedTotal
        '
        Me.lblSelectedTotal.Location = New System.Drawing.Point(84, 40)
        Me.lblSelectedTotal.Name = "lblSelectedTotal"
        Me.lblSelectedTotal.Size = New System.Drawing.Size(48, 16)
        Me.lblSelectedTotal.TabIndex = 3
        Me.lblSelectedTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListProgressBar
        '
        Me.ListProgressBar.Location = New System.Drawing.Point(8, 66)
        Me.ListProgressBar.Name = "ListProgressBar"
        Me.ListProgressBar.Size = New System.Drawing.Size(124, 14)
        Me.ListProgressBar.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.ListProgressBar, "List loading progress")
        '
        'lblHelpOnOff
        '
        Me.lblHelpOnOff.Location = New System.Drawing.Point(8, 8)
        Me.lblHelpOnOff.Name = "lblHelpOnOff"
        Me.lblHelpOnOff.Size = New System.Drawing.Size(300, 16)
        Me.lblHelpOnOff.TabIndex = 5
        Me.lblHelpOnOff.Text = "Help notes: Help menu, Interactive Help"
        '
        'CompanyLogo
        '
        Me.CompanyLogo.Location = New System.Drawing.Point(256, 414)
        Me.CompanyLogo.Name = "CompanyLogo"
        Me.CompanyLogo.Size = New System.Drawing.Size(140, 114)
        Me.CompanyLogo.TabIndex = 6
        Me.CompanyLogo.TabStop = False
        '
        'Help11
        '
        Me.Help11.BackColor = System.Drawing.SystemColors.Info
        Me.Help11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Help11.Controls.AddRange(New System.Windows.Forms.Control() {Me.HelpIcon, Me.lblHelpHeader, Me.lblHelpTitle, Me.lblHelpContext})
        Me.Help11.Location = New System.Drawing.Point(404, 312)
        Me.Help11.Name = "Help11"
        Me.Help11.Size = New System.Drawing.Size(380, 216)
        Me.Help11.TabIndex = 7
        Me.Help11.Visible = False
        '
        'HelpIcon
        '
        Me.HelpIcon.Location = New System.Drawing.Point(6, 6)
        Me.HelpIcon.Name = "HelpIcon"
        Me.HelpIcon.Size = New System.Drawing.Size(32, 32)
        Me.HelpIcon.TabIndex = 0
        Me.HelpIcon.TabStop = False
        '
        'lblHelpHeader
        '
        Me.lblHelpHeader.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblHelpHeader.Location = New System.Drawing.Point(50, 4)
        Me.lblHelpHeader.Name = "lblHelpHeader"
        Me.lblHelpHeader.Size = New System.Drawing.Size(322, 14)
        Me.lblHelpHeader.TabIndex = 1
        Me.lblHelpHeader.Text = "Help Note"
        '
        'lblHelpTitle
        '
        Me.lblHelpTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelpTitle.Location = New System.Drawing.Point(44, 20)
        Me.lblHelpTitle.Name = "lblHelpTitle"
        Me.lblHelpTitle.Size = New System.Drawing.Size(328, 18)
        Me.lblHelpTitle.TabIndex = 2
        '
        'lblHelpContext
        '
        Me.lblHelpContext.Location = New System.Drawing.Point(6, 42)
        Me.lblHelpContext.Name = "lblHelpContext"
        Me.lblHelpContext.Size = New System.Drawing.Size(366, 168)
        Me.lblHelpContext.TabIndex = 3
        '
        'help00
        '
        Me.help00.Location = New System.Drawing.Point(404, 4)
        Me.help00.Name = "help00"
        Me.help00.Size = New System.Drawing.Size(24, 24)
        Me.help00.TabIndex = 8
        Me.help00.TabStop = False
        Me.help00.Visible = False
        '
        'help01
        '
        Me.help01.Location = New System.Drawing.Point(432, 2)
        Me.help01.Name = "help01"
        Me.help01.Size = New System.Drawing.Size(236, 28)
        Me.help01.TabIndex = 9
        Me.help01.Text = "Help notes are on: rest the mouse on a box, button or menu to read about it."
        Me.help01.Visible = False
        '
        'buttHelpOff
        '
        Me.buttHelpOff.Location = New System.Drawing.Point(672, 4)
        Me.buttHelpOff.Name = "buttHelpOff"
        Me.buttHelpOff.Size = New System.Drawing.Size(112, 24)
        Me.buttHelpOff.TabIndex = 10
        Me.buttHelpOff.Text = "HELP OFF"
        Me.ToolTip1.SetToolTip(Me.buttHelpOff, "Switch the help notes off")
        Me.buttHelpOff.Visible = False
        '
        'IdlePanel
        '
        Me.IdlePanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.IdlePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.IdlePanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProductPicture, Me.EvaluationPicture})
        Me.IdlePanel.Location = New System.Drawing.Point(8, 34)
        Me.IdlePanel.Name = "IdlePanel"
        Me.IdlePanel.Size = New System.Drawing.Size(776, 494)
        Me.IdlePanel.TabIndex = 11
        '
        'ProductPicture
        '
        Me.ProductPicture.Location = New System.Drawing.Point(236, 60)
        Me.ProductPicture.Name = "ProductPicture"
        Me.ProductPicture.Size = New System.Drawing.Size(300, 180)
        Me.ProductPicture.TabIndex = 0
        Me.ProductPicture.TabStop = False
        Me.ProductPicture.Visible = False
        '
        'EvaluationPicture
        '
        Me.EvaluationPicture.Location = New System.Drawing.Point(236, 260)
        Me.EvaluationPicture.Name = "EvaluationPicture"
        Me.EvaluationPicture.Size = New System.Drawing.Size(300, 100)
        Me.EvaluationPicture.TabIndex = 1
        Me.EvaluationPicture.TabStop = False
        Me.EvaluationPicture.Visible = False
        '
        'AutoSaveTimer
        '
        Me.AutoSaveTimer.Interval = 300000
        '
        'ScrollGridTimer
        '
        Me.ScrollGridTimer.Interval = 100
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "lab"
        Me.OpenFileDialog.Filter = "Label Files (*.lab)|*.lab;*.LAB|All Files (*.*)|*.*"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.DefaultExt = "LAB"
        Me.SaveFileDialog.Filter = "Label Files (*.lab)|*.lab;*.LAB|All Files (*.*)|*.*"
        '
        'MergeFileDialog
        '
        Me.MergeFileDialog.DefaultExt = "lab"
        Me.MergeFileDialog.Filter = "Label Files (*.lab)|*.lab;*.LAB|All Files (*.*)|*.*"
        '
        'ExportFileDialog
        '
        Me.ExportFileDialog.DefaultExt = "TXT"
        Me.ExportFileDialog.Filter = "Text Files (*.txt)|*.txt;*.TXT|All Files (*.*)|*.*"
        '
        'frmLabelTasks
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(792, 533)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Help11, Me.help00, Me.help01, Me.buttHelpOff, Me.IdlePanel, Me.DetailsGroup, Me.LabelListGroup, Me.lblLabelSummary, Me.SummaryPanel, Me.GroupBox3, Me.lblHelpOnOff, Me.CompanyLogo})
        Me.Menu = Me.MainMenu1
        Me.Name = "frmLabelTasks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Label Tasks"
        Me.DetailsGroup.ResumeLayout(False)
        Me.LabelListGroup.ResumeLayout(False)
        CType(Me.SelectedLabelsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SummaryPanel.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Help11.ResumeLayout(False)
        Me.IdlePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
