Option Strict Off
Option Explicit On

Partial Public Class frmLabelPaperSelection
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Option4 As System.Windows.Forms.RadioButton
	Friend WithEvents Option3 As System.Windows.Forms.RadioButton
	Friend WithEvents Option2 As System.Windows.Forms.RadioButton
	Friend WithEvents buttCancel As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents buttOK As System.Windows.Forms.Button
	Friend WithEvents Option0 As System.Windows.Forms.RadioButton
	Friend WithEvents Image1 As System.Windows.Forms.PictureBox
	Friend WithEvents Image2 As System.Windows.Forms.PictureBox
	Friend WithEvents Image3 As System.Windows.Forms.PictureBox
	Friend WithEvents Image0 As System.Windows.Forms.PictureBox
	Friend WithEvents Image4 As System.Windows.Forms.PictureBox
#End Region
End Class
