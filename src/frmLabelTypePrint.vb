' Lets the user choose one of up to four label types and print its labels. On load, the form shows
' only the types flagged in gl_bLabelTypes, each with its label count from gl_lLabelTypeCounter.
' On OK, the checked type's file is written through CreateLabelFile, the label application is
' started, and LabelFile.tmp in the application folder is deleted before the form closes.
Option Strict Off
Option Explicit On
Public Class frmLabelTypePrint

    ''' <summary>
    ''' Arrays declared with (4) hold indices 0 to 4, and only 1 to 4 are filled, so each index
    ''' matches the type number used by the global arrays.
    ''' </summary>
    Public optArray(4) As System.Windows.Forms.RadioButton
    Public labArray(4) As System.Windows.Forms.Label

	Public Sub New()
		MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub frmLabelTypePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lCount As Long = 0

        ' The form stays hidden while its controls are set up, then is repainted and shown.
        Me.Hide()

        optArray(1) = optType1
        optArray(2) = optType2
        optArray(3) = optType3
        optArray(4) = optType4

        labArray(1) = optLabel1
        labArray(2) = optLabel2
        labArray(3) = optLabel3
        labArray(4) = optLabel4

        For lCount = 1 To 4

            If gl_bLabelTypes(lCount) Then
                optArray(lCount).Visible = True
                optArray(lCount).Checked = True
                labArray(lCount).Visible = True
                ' Str puts a leading space before a positive number, so a count of 250 reads " 250
                ' Labels".
                labArray(lCount).Text = Str(gl_lLabelTypeCounter(lCount)) & "  Labels"
            End If
        Next lCount

        Me.Update()
        System.Windows.Forms.Application.DoEvents()

        Me.Show()

    End Sub

    Private Sub buttOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOK.Click
        'output the database file

        Dim lCount As Long = 0
        Dim lAnswer As Integer = 0
        Dim ocreatefile As CreateLabelFile

        lAnswer = 0
        For lCount = 1 To 4
            If optArray(lCount).Checked Then
                ' Only counts above 1000 prompt: 1500 asks, 1000 does not. Cancel leaves the loop
                ' without printing and keeps the form open.
                If gl_lLabelTypeCounter(lCount) > 1000 Then
                    lAnswer = MsgBox(Str(gl_lLabelTypeCounter(lCount)) & " Labels is a lot to print, check that you have enough paper to do this and that your printer ink supply is not low. The printer may be held up for some time if you choose to print this many labels.", vbOKCancel, "Label Print Quantity Warning!")
                    System.Windows.Forms.Application.DoEvents()
                    If lAnswer = vbCancel Then Exit For
                End If
                System.Windows.Forms.Application.DoEvents()
                ocreatefile = New CreateLabelFile
                ' The label file must be written before the label application is called at the
                ' next step.
                Call ocreatefile.OutputFile(lCount)
                Me.Visible = False
                System.Windows.Forms.Application.DoEvents()
                Call ocreatefile.CallLabelApp()
                System.Windows.Forms.Application.DoEvents()
                If bFileExists(gl_sThisAppPath & "LabelFile.tmp") Then
                    Try
                        Kill(gl_sThisAppPath & "LabelFile.tmp")
                    Catch excep As System.Exception
                    End Try
                End If
                Me.Close()
            End If
        Next lCount

    End Sub

    Private Sub buttCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttCancel.Click
        Me.Close()
        ' Errors from Kill are ignored, so a locked file does not stop the form from closing.
        If bFileExists(gl_sThisAppPath & "LabelFile.tmp") Then
            Try
                Kill(gl_sThisAppPath & "LabelFile.tmp")
            Catch excep As System.Exception
            End Try
        End If
    End Sub
End Class
