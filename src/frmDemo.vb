' Shows an evaluation notice whose message, picture and remaining-use count come from global flags
' and counters set elsewhere. Agreeing closes only this form, while disagreeing ends the whole
' application. The other buttons open licence, ordering and security dialogs modally. After the
' security dialog, a global registration flag decides whether the application exits.
Option Strict On
Option Explicit On

Imports System.Windows.Forms


Public Class frmDemo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden while its labels and pictures are set, then is refreshed and
        ' shown, so the user sees only the finished state.
        Me.Hide()
        Me.Text = gl_sApplicationName

        ' Net-download runs hide the register button, so the security dialog cannot be opened from
        ' here.
        If gl_bIsNetDownload = True Then
            buttRegister.Visible = False
        End If
        If gl_bDemoExpired Then
            lblEvaluation.Text = "Sorry! You have used up all 15 sessions of this evaluation of Label Tasks Version 1.3, please click on 'Ordering Info' to get details on ordering a registered version of Label Tasks"
            PictureBox3.Visible = True
        Else
            lblEvaluation.Text = "This is a limited demo release of Label Tasks Version 1.3 -        To use the full version, you must first purchase a licence."
            PictureBox1.Visible = True
        End If
        ' Str puts a leading space before non-negative numbers, so 3 displays as " 3".
        lblUsesLeft.Text = Str(gl_iDemoUsesLeft)
        Application.DoEvents()
        Me.Update()
        Me.Show()
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        Try
            ' Dropping TopMost lets the browser appear above this form. Any failure to start the
            ' browser is silently ignored.
            Me.TopMost = False
            System.Diagnostics.Process.Start("http://www.product-site.example")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub buttViewEvaluationLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttViewEvaluationLicence.Click
        ' Each dialog is created per click, shown modally and disposed once it closes.
        Dim frmEvaluationLicence As New LabelTasks.frmEvaluationLicence
        frmEvaluationLicence.ShowDialog()
        frmEvaluationLicence.Dispose()
    End Sub


    Private Sub buttAgree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttAgree.Click
        ' This closes only this form, unlike Disagree, which ends the whole program.
        Me.Close()
    End Sub


    Private Sub buttDisagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttDisagree.Click
        ' Application.Exit stops the message loops, and End then terminates the process
        ' immediately.
        System.Windows.Forms.Application.Exit()
        End
    End Sub

    Private Sub buttOrderingInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOrderingInfo.Click
        Dim frmOrderDetails As New LabelTasks.frmOrderDetails
        ' This form is sent behind the others while the modal order dialog is open and brought
        ' forward again afterwards.
        Me.SendToBack()
        frmOrderDetails.ShowDialog()
        frmOrderDetails.Dispose()
        Me.BringToFront()
    End Sub

    Private Sub buttRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttRegister.Click
        Dim frmSecurity As New LabelTasks.frmSecurity
        frmSecurity.ShowDialog()
        frmSecurity.Dispose()
        ' The security dialog sets this global flag. On success the application exits.
        If gl_bRegSuccessful = True Then
            System.Windows.Forms.Application.Exit()
            End
        End If
    End Sub
End Class
