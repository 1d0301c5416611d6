Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

	''' <summary>
	''' WithEvents means assigning a new control to any of these fields moves every Handles-bound
	''' handler to it and detaches the old instance. This Forms Timer raises Tick on the UI thread,
	''' so its handler may touch controls directly.
	''' </summary>
	Public WithEvents AppTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' DataGrid is the older grid control, not DataGridView; its binding and styling members
    ''' differ. Being Public, it is reachable from other assemblies, so renaming or retyping it can
    ''' break outside callers.
    ''' </summary>
    Public WithEvents SelectedLabelsGrid As System.Windows.Forms.DataGrid
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ListProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents lblSummaryPackSize As System.Windows.Forms.Label
    Public WithEvents txtPackSize As System.Windows.Forms.TextBox
    Public WithEvents lblSummaryBarcode As System.Windows.Forms.Label
    Public WithEvents DetailLabel5 As System.Windows.Forms.Label
    Public WithEvents txtPrice As System.Windows.Forms.TextBox
    Public WithEvents DetailLabel7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents DetailLabel2 As System.Windows.Forms.Label
    Public WithEvents DetailLabel1 As System.Windows.Forms.Label
    Public WithEvents txtProductName As System.Windows.Forms.TextBox
    Public WithEvents txtBarcode As System.Windows.Forms.TextBox
    Public WithEvents lblSummaryProductName As System.Windows.Forms.Label
#End Region

End Class
