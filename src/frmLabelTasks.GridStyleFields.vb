Option Explicit On
Option Strict On

Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents ExportFileDialog As System.Windows.Forms.SaveFileDialog
    Public WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    ''' <summary>
    ''' This box is registered and resized after SelectedLabelsGrid. ObjResize finds its geometry by
    ''' call count, so its place must be the same in DoRegObjects and ResizeEvent.
    ''' </summary>
    Public WithEvents txtBinLocation As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These three summary labels are registered in the reverse of this declaration order. Only the
    ''' order of the ObjReg and ObjResize calls decides which regArray slot each one uses.
    ''' </summary>
    Public WithEvents lblSummaryProductCode As System.Windows.Forms.Label
    Public WithEvents lblSummaryBINlocation As System.Windows.Forms.Label
    Public WithEvents lblSummaryVATrate As System.Windows.Forms.Label

#End Region

End Class
