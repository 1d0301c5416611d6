''' <summary>
''' First-run question: whether the interactive help notes are used. Yes or No sets gl_bHelpOn and
''' closes the form.
''' </summary>
Public Class frmStartHelp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub buttYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttYes.Click
        gl_bHelpOn = True
        Me.Close()
    End Sub

    Private Sub buttNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttNo.Click
        gl_bHelpOn = False
        Me.Close()
    End Sub
End Class
