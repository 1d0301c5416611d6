Public Class frmHelpIntro
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmHelpIntro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Application.DoEvents()
        Me.Update()
        Me.Show()
    End Sub

    Private Sub buttContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttContinue.Click
        Me.Close()
    End Sub
End Class
