Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

	Public WithEvents AppTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Row n of this grid is row n of objListTable and column n of gl_sMasterFileArray. The context
    ''' menu handlers walk rows 0 to gl_lMasterFileMax and change only the rows where IsSelected is
    ''' true.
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
    ''' <summary>
    ''' This label, like lblSummaryBarcode and lblSummaryPackSize, is listed twice in both
    ''' DoRegObjects and ResizeEvent, so each takes two regArray slots and is resized twice per
    ''' pass.
    ''' </summary>
    Public WithEvents lblSummaryProductName As System.Windows.Forms.Label
#End Region

End Class
