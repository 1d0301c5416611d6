Option Strict Off
Option Explicit On 

Partial Public Class frmLabelTasks
	Inherits System.Windows.Forms.Form

	Public WithEvents lblSummaryPrice As System.Windows.Forms.Label
	''' <summary>
	''' Enabled once a price passes validation on Enter, and Enter in the quantity box moves focus
	''' here.
	''' </summary>
	Public WithEvents butt_Add As System.Windows.Forms.Button
	Public WithEvents DetailLabel4 As System.Windows.Forms.Label
	''' <summary>
	''' TextChanged clears values above 99, negative ones, or any with a decimal point. Leave turns
	''' empty, 0 or non-numeric text into 1.
	''' </summary>
	Public WithEvents txtQuantityToPrint As System.Windows.Forms.TextBox
	Public WithEvents DetailLabel3 As System.Windows.Forms.Label
	Public WithEvents butt_Change As System.Windows.Forms.Button
	Public WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
	Public WithEvents contextChangeAll As System.Windows.Forms.ContextMenu

End Class
