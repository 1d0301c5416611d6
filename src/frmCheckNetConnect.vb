Option Strict On
Option Explicit On 

Public Class frmCheckNetConnect
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub okButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButt.Click
        Me.Close()
    End Sub

    Private Sub frmCheckNetConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hiding, repainting and running DoEvents lets pending paint messages finish before the
        ' form is shown.
        Me.Hide()
        Me.Update()
        Application.DoEvents()
        Me.Show()
    End Sub

End Class
