Option Strict Off
Option Explicit On 
Imports System.Resources.ResourceManager
Imports System.Drawing.Text
Imports System.Windows.Forms.Form
Imports System.Message
Imports System.Messaging
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class frmLabelTasks
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These fields are declared WithEvents, so any method with a Handles clause on a field stays
	''' bound to whatever control the field currently holds. Assigning a new object to a field moves
	''' its handlers to the new object and detaches them from the old one. Public fields can be
	''' reached from outside the assembly, so renaming one or making it Friend can break outside
	''' callers.
	''' </summary>
	Public WithEvents lblSummaryPrice As System.Windows.Forms.Label
	Public WithEvents butt_Add As System.Windows.Forms.Button
	Public WithEvents DetailLabel4 As System.Windows.Forms.Label
	Public WithEvents txtQuantityToPrint As System.Windows.Forms.TextBox
	Public WithEvents DetailLabel3 As System.Windows.Forms.Label
	Public WithEvents butt_Change As System.Windows.Forms.Button
	''' <summary>
	''' This field has the same name as its type. Inside this class the bare name means the field,
	''' so code that needs the type must write it fully qualified.
	''' </summary>
	Public WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
	Public WithEvents contextChangeAll As System.Windows.Forms.ContextMenu

End Class
