' Takes a four-part security key, checks it, and on success runs registration and starts the main
' program. Each text box is enabled in turn once the one before it reaches its exact length: 3, 5,
' 4 and then 6 characters, and the last one enables Continue. Continue hands the form to
' bCodeUnlock. A valid key opens the user-details dialog, and an invalid one resets the boxes. A
' Closing handler added in Load ends the whole application unless gl_bIsDemo is set.
Option Strict Off
Option Explicit On
Public Class frmSecurity

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmSecurity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()

        buttContinue.Enabled = False
        txtCode1.Text = vbNullString
        txtCode2.Text = vbNullString
        txtCode3.Text = vbNullString
        txtCode4.Text = vbNullString

        txtCode2.Enabled = False
        txtCode3.Enabled = False
        txtCode4.Enabled = False
        Application.DoEvents()

        ' The Closing handler is attached at run time, so it runs on every close of this form,
        ' including the Me.Close calls in buttContinue_Click.
        AddHandler Closing, AddressOf Me.frmSecurity_Cancel

        Me.Show()
        txtCode1.Focus()
        Application.DoEvents()
    End Sub

    Private Sub frmSecurity_Cancel(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The close is never cancelled. Outside demo mode, Application.Exit is followed by End,
        ' which stops the process at once.
        If gl_bIsDemo = False Then
            Application.Exit()
            End
        End If
    End Sub

    Private Sub txtCode1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode1.TextChanged
        ' The test is exact equality. Typing "abc" enables box 2, but pasting four characters at
        ' once skips the value 3 and leaves box 2 disabled. Deleting characters never disables a
        ' box again.
        If Len(txtCode1.Text) = 3 Then
            txtCode2.Enabled = True
            txtCode2.Focus()
        End If
    End Sub

    Private Sub txtCode2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode2.TextChanged
        If Len(txtCode2.Text) = 5 Then
            txtCode3.Enabled = True
            txtCode3.Focus()
        End If
    End Sub

    Private Sub txtCode3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode3.TextChanged
        If Len(txtCode3.Text) = 4 Then
            txtCode4.Enabled = True
            txtCode4.Focus()
        End If
    End Sub

    Private Sub txtCode4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode4.TextChanged
        ' Continue is enabled only when box 4 holds exactly 6 characters, and later edits do not
        ' disable it.
        If Len(txtCode4.Text) = 6 Then
            buttContinue.Enabled = True
            buttContinue.Focus()
        End If
    End Sub
    Private Sub buttContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttContinue.Click
        Dim oDetails As LabelListEventsManager = New LabelListEventsManager()

        Dim oGetDets As frmGetUserDetails

        If oDetails.bCodeUnlock(Me) = True Then
            MsgBox("You have successfully entered the Security Key for Label Tasks, please keep the Security Key code in a safe place for further reference.", MsgBoxStyle.Information, "Keycode Entry Successful")

            oGetDets = New frmGetUserDetails

            Me.Hide()
            ' gl_bRegSuccessful is read only after the modal user-details dialog returns.
            oGetDets.ShowDialog()


            If gl_bRegSuccessful = True Then

                bWriteFirstTimeUse()
                WaitEvent(5000)

                System.Diagnostics.Process.Start(gl_sThisAppPath & "LabelTasks.exe")

                ' Outside demo mode, this close fires frmSecurity_Cancel, which exits the current
                ' process after LabelTasks.exe has been started.
                Me.Close()
            Else

                MsgBox("Registration Unsuccessful, Please try again later!", MsgBoxStyle.Critical, "Registration Unsuccessful")
                Me.Close()

            End If

        Else
            MsgBox("Security Key Code invalid!", MsgBoxStyle.Exclamation, "Security")
            ' Restores the same state Load sets up, so entry starts again from box 1.
            buttContinue.Enabled = False
            txtCode1.Text = vbNullString
            txtCode2.Text = vbNullString
            txtCode3.Text = vbNullString
            txtCode4.Text = vbNullString

            txtCode2.Enabled = False
            txtCode3.Enabled = False
            txtCode4.Enabled = False
            Application.DoEvents()
            txtCode1.Focus()
            Application.DoEvents()
        End If


    End Sub

    Private Sub buttCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttCancel.Click
        If gl_bIsDemo = False Then
            Application.Exit()
            End
        Else
            ' In demo mode the form simply closes, and the Closing handler does nothing more.
            Me.Close()
        End If


    End Sub

End Class
