Option Explicit On 

Public Class frmOrderSent

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub okButt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles okButt.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hidden, repainted and shown again so the dialog is fully drawn before it waits for OK.
    ''' </summary>
    Private Sub frmOrderSent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Me.Update()
        Application.DoEvents()
        Me.Show()
    End Sub
End Class
