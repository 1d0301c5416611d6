Option Strict Off
Option Explicit On

Partial Public Class frmLabelTasks
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These label and text-box fields are declared WithEvents, so any method in the class can
    ''' attach to their events with a Handles clause. Friend fields are visible only inside this
    ''' assembly. The Public ones, Label3, butt_Cancel, ComboType and DetailsGroup, can be reached
    ''' by any code that holds a reference to the form.
    ''' </summary>
    Friend WithEvents lblSummaryRSP As System.Windows.Forms.Label
    Friend WithEvents lblSummaryPromoEnd As System.Windows.Forms.Label
    Friend WithEvents lblSummaryPromoStart As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPromoEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtPromoStart As System.Windows.Forms.TextBox
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
	''' <summary>
	''' Because butt_Cancel is Public and WithEvents, outside code can assign a different Button to
	''' it. Assigning a new instance to a WithEvents field moves the class's Handles bindings from
	''' the old control to the new one.
	''' </summary>
	Public WithEvents butt_Cancel As System.Windows.Forms.Button
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    ''' <summary>
    ''' MenuItem fields belong to the classic MainMenu and ContextMenu model, not MenuStrip. Each
    ''' item raises Click, and handlers bind to it through Handles on these WithEvents fields.
    ''' </summary>
    Friend WithEvents mnuDesignLabels As System.Windows.Forms.MenuItem
	Public WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents mnuDesign As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Public WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnucontextLabelListChangeTypeTo0 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ScrollGridTimer is a Windows Forms Timer, so its Tick event is raised on the UI thread and
    ''' only while the timer is enabled. A Tick handler can therefore touch the form's controls
    ''' directly, and it never runs at the same time as another UI event handler.
    ''' </summary>
    Friend WithEvents ScrollGridTimer As System.Windows.Forms.Timer
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents lblHelpOnOff As System.Windows.Forms.Label
    Friend WithEvents LabelListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents butt_SelectAll As System.Windows.Forms.Button
    Friend WithEvents butt_Delete As System.Windows.Forms.Button
    Friend WithEvents butt_Preview As System.Windows.Forms.Button
    Friend WithEvents butt_FindLabel As System.Windows.Forms.Button
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents Help11 As System.Windows.Forms.Panel
    Friend WithEvents lblHelpTitle As System.Windows.Forms.Label
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents lblHelpHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents mnuEditDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditFind As System.Windows.Forms.MenuItem
    Friend WithEvents HelpIcon As System.Windows.Forms.PictureBox
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents lblHelpContext As System.Windows.Forms.Label
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents lblTotalSelectedLabel As System.Windows.Forms.Label
    Friend WithEvents mnuOptionsUnitPricing As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsBarcode As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsPackSize As System.Windows.Forms.MenuItem
    Friend WithEvents lblTotalLabel As System.Windows.Forms.Label
    Friend WithEvents mnuOptionsAutoSave As System.Windows.Forms.MenuItem
    Friend WithEvents IdlePanel As System.Windows.Forms.Panel
    Friend WithEvents mnuFileSave As System.Windows.Forms.MenuItem
    Friend WithEvents lblSelectedTotal As System.Windows.Forms.Label
    Friend WithEvents mnuFileClose As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' AutoSaveTimer is also a Windows Forms Timer. Its Tick waits in the same message queue as
    ''' clicks and key presses, so a Tick cannot fire while another handler on the form is still
    ''' running.
    ''' </summary>
    Friend WithEvents AutoSaveTimer As System.Windows.Forms.Timer
    Friend WithEvents lblLabelTotal As System.Windows.Forms.Label
    Friend WithEvents lblLabelSummary As System.Windows.Forms.Label
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpInterractiveHelp As System.Windows.Forms.MenuItem
    Friend WithEvents checkSelectedForPrinting As System.Windows.Forms.CheckBox
    Friend WithEvents butt_PrintLabels As System.Windows.Forms.Button
    ''' <summary>
    ''' This field shares its name with the type System.Windows.Forms.SaveFileDialog. Inside this
    ''' class, the bare name used as an expression refers to this field and not to the type.
    ''' </summary>
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuFilePrintProductList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsUseLabelDefault As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilePrintLabels As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsExport As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileMerge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsPrintLabelPaper As System.Windows.Forms.MenuItem
    Friend WithEvents buttHelpOff As System.Windows.Forms.Button
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditChangeAllLabelTypes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditUndo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A single ToolTip component can hold tip text for many controls through SetToolTip. One field
    ''' is enough for every control on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EvaluationPicture As System.Windows.Forms.PictureBox
    Friend WithEvents contextChangeAllSort As System.Windows.Forms.MenuItem
    Friend WithEvents help01 As System.Windows.Forms.Label
    Friend WithEvents contextChangeAllQuantity As System.Windows.Forms.MenuItem
    Friend WithEvents contextChangeAllLabelType As System.Windows.Forms.MenuItem
    Friend WithEvents help00 As System.Windows.Forms.PictureBox
    Friend WithEvents contextChangeAllPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListSelect_Deselect As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListSelect_Select As System.Windows.Forms.MenuItem
    Friend WithEvents CompanyLogo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' MergeFileDialog is an OpenFileDialog. ShowDialog returns DialogResult.OK only when the user
    ''' confirms a choice, and the chosen path is then read from FileName, or from FileNames when
    ''' multiple selection is enabled.
    ''' </summary>
    Friend WithEvents MergeFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnucontextLabelListChangeQuantity As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListFind As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListSort As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListChangeTypeTo3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListChangeTypeTo2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListChangeTypeTo1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListChangeType As System.Windows.Forms.MenuItem
    Friend WithEvents contextChangeAllSelect As System.Windows.Forms.MenuItem
    Friend WithEvents mnucontextLabelListSelect As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpLabelTasksDescription As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpOrderRegisteredVersion As System.Windows.Forms.MenuItem
    Friend WithEvents ProductPicture As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' contextLabelList appears only when it is assigned to a control's ContextMenu property or
    ''' opened with Show. Its MenuItem children raise their own Click events, the same way main-menu
    ''' items do.
    ''' </summary>
    Friend WithEvents contextLabelList As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem

#Region " Windows Form Designer generated code "

	''' <summary>
	''' Designer-created components can be added to this container so they can be disposed along
	''' with the form.
	''' </summary>
	Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DataColumn and DataRow are reference types, so these fields point at objects owned by their
    ''' DataTable and not at copies. A row kept here reflects later edits to that table, and its
    ''' RowState can become Deleted or Detached if it is removed.
    ''' </summary>
    Public objListColumn As System.Data.DataColumn
    Public objListRow As System.Data.DataRow
	''' <summary>
	''' bLockStartRow is a Public Boolean field. It reads False until some code assigns it.
	''' </summary>
	Public bLockStartRow As Boolean

	''' <summary>
	''' The pb_ flags are plain Public fields, not properties. Until assigned, the Booleans read
	''' False and pb_iLastScrollAction reads 0. Any code holding the form can change them without
	''' validation and without raising a change event, so every reader sees whatever was written
	''' last.
	''' </summary>
	Public pb_bHelpContextOn As Boolean
	Public pb_bDetailChangesMade As Boolean
	''' <summary>
	''' pb_iLastScrollAction is an Integer field. It starts at 0, and any other value has to be
	''' written by some caller before it can be read back.
	''' </summary>
	Public pb_iLastScrollAction As Integer
	Public pb_bMouseIsDown As Boolean
	Public pb_bPageDownSelectOccurred As Boolean
	Public pb_bHelpMessageOccurred As Boolean
	Public pb_bDoScroll As Boolean
	Public pb_bProcessFinished As Boolean
	Public pb_bStarting As Boolean
	''' <summary>
	''' pb_bDontAutoSave is a Boolean field like the others. Because it starts as False, code that
	''' tests it gets False until something explicitly sets it to True.
	''' </summary>
	Public pb_bDontAutoSave As Boolean
	
#End Region
  
End Class
