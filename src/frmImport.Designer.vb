<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents butt_ImportHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butt_NextAction As System.Windows.Forms.Button
    Friend WithEvents butt_CancelAction As System.Windows.Forms.Button
    Friend WithEvents optSomeOther As System.Windows.Forms.RadioButton
    Friend WithEvents optMSExcel As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents ImportFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
End Class
