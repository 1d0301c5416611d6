' Displays order details from an RTF file in the application folder and offers ways to order. The
' print button copies the order form text to a temporary file, appends the production serial
' number, and names that file in the shared gl_sPrintFile. It then opens frmPrintForm, which
' prints whatever gl_sPrintFile names, and deletes the temporary file once that dialog closes. The
' first link runs a connection check dialog and then the electronic order form, and afterwards
' deletes the file gl_sPrintFile names. The second link opens a contact web page.
Option Explicit On 

Public Class frmOrderDetails

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The form stays hidden while the document loads and is shown only on success. A missing or
    ''' unreadable file produces a message, and the form closes without being shown.
    ''' </summary>
    Private Sub frmOrderDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sOrderDetailsFile As String = Nothing
        Me.Hide()
        sOrderDetailsFile = gl_sThisAppPath & "OrderDetails.rtf"
        If bFileExists(sOrderDetailsFile) Then
            Try
                rtfOrderDetailsTextBox.LoadFile(sOrderDetailsFile)
            Catch ex As Exception
                MsgBox("Could not access Order document, please try again later!", MsgBoxStyle.Exclamation, "Order Document")
                Me.Close()
                Exit Sub
            End Try
        Else
            MsgBox("Could not locate File : OrderDetails.rtf, we strongly suggest that you reinstall Label Tasks evaluation software.", MsgBoxStyle.Critical, "Label Tasks")
            Me.Close()
            Exit Sub
        End If
        ' Update and DoEvents let pending painting finish before the form becomes visible.
        Me.Update()
        Application.DoEvents()
        Me.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This path must be set before frmPrintForm opens. That form reads the file from this
        ' shared variable and prints this name in portrait.
        gl_sPrintFile = gl_sThisAppPath & "OrderForm.tmp"
        Dim lFileNum As Integer
        Dim sOrderFormTextFile As String = gl_sThisAppPath & "OrderForm.txt"
        Try
            If Not bFileExists(sOrderFormTextFile) Then
                MsgBox("Could not access Order Form File, we strongly suggest that you reinstall Label Tasks evaluation software.", MsgBoxStyle.Critical, "Label Tasks")
                Exit Sub
            Else
                FileSystem.FileCopy(sOrderFormTextFile, gl_sPrintFile)
                ' The WaitEvent pause sits between the copy and the check that the copy exists.
                WaitEvent(2000)
                If Not bFileExists(gl_sPrintFile) Then
                    MsgBox("Could not print Order Form, please try again later!", MsgBoxStyle.Critical, "Label Tasks")
                    Exit Sub
                End If
                ' Append mode adds the serial line to the end of the copy only, so OrderForm.txt
                ' itself is never changed.
                lFileNum = FreeFile()
                FileOpen(lFileNum, gl_sPrintFile, OpenMode.Append)
                PrintLine(lFileNum, " - Production Serial # " + gl_sProductionSerialNumber)
                FileClose(lFileNum)
                ' ShowDialog blocks until the print form closes, so the temporary file is deleted
                ' only after printing has read it.
                Dim prnForm As New frmPrintForm
                prnForm.ShowDialog()
                prnForm.Dispose()
                ' A failed delete is ignored so that a still-locked temporary file is not reported
                ' as a print failure.
                Try
                    If bFileExists(gl_sPrintFile) Then
                        Kill(gl_sPrintFile)
                    End If
                Catch ex As Exception
                    'possibly windows XP process is still locking print file
                End Try
            End If
        Catch ex As Exception
            MsgBox("Could not print order form, please try again later!", MsgBoxStyle.Exclamation, "Printing Order Form")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim sendeForm As New frmEOrderForm()
        Dim checkNetConnect As New frmCheckNetConnect()
        checkNetConnect.ShowDialog()
        checkNetConnect.Dispose()
        LinkLabel1.LinkVisited = True

        Me.SendToBack()
        ' After this modal form closes, the delete below removes whichever file gl_sPrintFile
        ' names at that point.
        sendeForm.ShowDialog()
        sendeForm.Dispose()
        Try
            If bFileExists(gl_sPrintFile) Then
                Kill(gl_sPrintFile)
            End If
        Catch ex As Exception
            'possibley windows XP process is still locking print file
        End Try
        Me.Close()
    End Sub

    Private Sub buttOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttOK.Click
        Me.rtfOrderDetailsTextBox.Visible = False
        Me.rtfOrderDetailsTextBox.Dispose()
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The page opens in the default browser, and this form is sent to the back so the browser
        ' stays in front.
        Process.Start("http://www.labeltasks.example/index.php?p=1_3_Contact")
        Me.SendToBack()
    End Sub
End Class
