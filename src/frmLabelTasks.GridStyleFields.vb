Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports System.Math
Imports System.Threading

Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Unlike most fields here, this one is Public and so reachable from outside the assembly.
    ''' Narrowing it to Friend would break any such callers.
    ''' </summary>
    Public WithEvents ExportFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' These grid column and table style fields are Public. Assigning a new instance to a
    ''' WithEvents field moves its Handles bindings from the old object to the new one.
    ''' </summary>
    Public WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTextBoxColumn5 As System.Windows.Forms.DataGridTextBoxColumn
    Public WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Public WithEvents txtBinLocation As System.Windows.Forms.TextBox
    Public WithEvents lblSummaryProductCode As System.Windows.Forms.Label
    Public WithEvents lblSummaryBINlocation As System.Windows.Forms.Label
    Public WithEvents lblSummaryVATrate As System.Windows.Forms.Label

#End Region

End Class
