Option Explicit On
Imports System.Windows.Forms

Public Class frmMerge

    'Form module level variables
    Public pb_iState As Long = 0
    Public pb_sFileToMerge As String = Nothing
    ''' <summary>
    ''' Column 0 to 12 of each label row, copied from the master array. The size is replaced at
    ''' load.
    ''' </summary>
    Public pb_sBackupMasterFile(12, 10000) As String
    ''' <summary>
    ''' Max row index of the open file before the merge file is loaded. Appended rows follow it.
    ''' </summary>
    Public pb_lBackupMasterMax As Long
    ''' <summary>
    ''' Max row index captured at load, used when Cancel is clicked during the merge.
    ''' </summary>
    Public pb_lOriginalFileMax As Long
    ''' <summary>
    ''' gl_bChangesMade captured at load, put back when Cancel is clicked during the merge.
    ''' </summary>
    Public pb_bOriginalChangesMade As Boolean
    Public pb_bCancelClicked As Boolean = False
    ''' <summary>
    ''' 0 means the duplicate panel is still waiting. 1 is Replace, 2 is Add and 3 is Skip.
    ''' </summary>
    Public iSelection As Long = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmMerge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lSourceCounter As Long
        Dim lDestCounter As Long

        ' The form stays hidden while arrays are sized and state is set, and is shown once setup
        ' finishes.
        Me.Hide()
        pb_iState = 0
        buttNext.Visible = True
        buttCancel.Enabled = True
        grpOptions.Visible = True
        DuplicatePanel.Visible = False
        lblFinishMessage.Visible = False

        'Save the existing master file limit so that we can restore if ESC is pressed. Also znull master backup file.
        pb_lOriginalFileMax = gl_lMasterFileMax
        pb_bOriginalChangesMade = gl_bChangesMade

        ' ReDim discards the earlier contents, and the loop below empties every cell up to the
        ' baseline.
        ReDim pb_sBackupMasterFile(12, gl_MAX_RECORDS_BASELINE)

        For lSourceCounter = 0 To 12
            For lDestCounter = 0 To gl_MAX_RECORDS_BASELINE
                pb_sBackupMasterFile(lSourceCounter, lDestCounter) = vbNullString
            Next lDestCounter
        Next lSourceCounter

        'If the size of the total labels in the master file are 
        'larger than the baseline then let's expand the array dimensions because they must load the merge object into the existing file.
        If gl_MAX_RECORDS > gl_MAX_RECORDS_BASELINE Then
            Try
                ' The extra room holds the existing rows plus the rows appended from the merge
                ' file.
                ReDim pb_sBackupMasterFile(12, gl_MAX_RECORDS + gl_MAX_RECORDS_BASELINE)
            Catch ex As Exception
                MsgBox("Not enough memory to complete this operation, open file is too large!", vbCritical + vbOKOnly, "Insufficent Memory To Merge!")
                Me.Close()
                Exit Sub
            End Try
        End If

        'Inititalise the state of the form:
        If Not UpdateFormState() Then
            Me.Close()
        End If

        Me.Text = "Merge Label File - [" & sExtractFileName(gl_sFileToMerge) & "]"
        Me.Update()
        Application.DoEvents()
        Me.Show()

    End Sub
    ''' <summary>
    ''' State 0 shows the options, state 1 runs the merge, and state 2 refreshes the list and
    ''' closes. A False return makes the caller close the form.
    ''' </summary>
    Private Function UpdateFormState() As Boolean

        Dim bDuplicate As Boolean
        Dim ofrmListWindow As frmListWindow
        Dim lDestinationRowCnt As Long
        Dim iSourceCounter As Long
        Dim lSourceRowCnt As Long
        Dim iDestCounter As Long
        Dim lDestRowCnt As Long
        Dim lBackupMasterFileRowCnt As Long
        Dim lAppendedRowCnt As Long
        Dim objListEventsManager As LabelListEventsManager
        Dim objLabelListEventsManager As LabelListEventsManager
        Dim objFileIO As FileIO
        Dim iCounter As Long
        Dim lLoadCounter As Long
        Dim lSourceCounter As Long

        lSourceRowCnt = 0
        lBackupMasterFileRowCnt = 0
        lDestRowCnt = 0
        lDestinationRowCnt = 0
        lAppendedRowCnt = 0
        objLabelListEventsManager = New LabelListEventsManager

        gl_bQuitMerge = False

        'Start the input validation:
        Select Case pb_iState

            Case 0
                Return True

                'Error checking:
            Case 1
                ' With no option picked the state steps back, so the next click runs state 1
                ' again.
                If optAllItems.Checked = False And optSelectedItems.Checked = False Then
                    pb_iState = pb_iState - 1
                    Return True
                End If

                'Start the merge process:

                objFileIO = New FileIO

                'If the users has chosen whole file merge, let's trim all the files in the control object.
                objLabelListEventsManager.bInvokeUndoActions()

                'Let's backup the existing array and label the orginal array
                'for merge.
                For iSourceCounter = 0 To gl_lMasterFileMax
                    For iDestCounter = 0 To 12
                        ' Each original row moves into the backup and its main-array slot is
                        ' emptied, so the merge file can load over it.
                        pb_sBackupMasterFile(iDestCounter, iSourceCounter) = gl_sMasterFileArray(iDestCounter, iSourceCounter)
                        gl_sMasterFileArray(iDestCounter, iSourceCounter) = vbNullString
                    Next iDestCounter
                Next iSourceCounter

                Application.DoEvents()

                'Backup the existing high limit of the file, 
                'because we will merge the array with the old array.
                'Zero the master file array so that the data can be loaded into 0 to - n memory:
                pb_lBackupMasterMax = gl_lMasterFileMax

                'This will load the label file to merge:
                gl_lMasterFileMax = -1
                ' gl_lMasterFileMax is -1 here, so the merge file loads from row 0 into the
                ' emptied main array.
                If objFileIO.bFileManager(gl_hMainFormHandle, LOAD_OP, MASTER_FILE, gl_sFileToMerge) Then

                    'If the user has mentioned that they wish to only merge selected items:
                    '*****FILTER*****
                    If optSelectedItems.Checked = True Then
                        'Flag all the records as X:
                        For iCounter = 0 To gl_lMasterFileMax
                            ' Every loaded row starts as LABEL_X in column 7. Only rows the list
                            ' window leaves as LABEL_CHECKED are merged below.
                            gl_sMasterFileArray(7, iCounter) = LABEL_X
                        Next iCounter
                        gl_iListWindowContext = gl_iMergeContext
                        gl_bObjLabelListTableInitialised = False
                        gl_bQuitMerge = False
                        ofrmListWindow = New frmListWindow
                        ofrmListWindow.ShowDialog()
                        ofrmListWindow.Dispose()

                        ' The list window was quit, so the original rows and max go back into the
                        ' main array. Returning False closes the form.
                        If gl_bQuitMerge = True Then
                            For lLoadCounter = 0 To pb_lBackupMasterMax
                                For lSourceRowCnt = 0 To 12
                                    gl_sMasterFileArray(lSourceRowCnt, lLoadCounter) = pb_sBackupMasterFile(lSourceRowCnt, lLoadCounter)
                                    pb_sBackupMasterFile(lSourceRowCnt, lLoadCounter) = vbNullString
                                Next lSourceRowCnt
                            Next lLoadCounter

                            'Set the max file load back to original value:
                            gl_lMasterFileMax = pb_lBackupMasterMax
                            ' Set to -1 so an emptied backup shows a count of no rows.
                            pb_lBackupMasterMax = -1

                            'Recover the backup file dimensions to baseline
                            If gl_MAX_RECORDS > gl_MAX_RECORDS_BASELINE Then
                                Try
                                    ' Shrinks the backup back to baseline size after it was
                                    ' enlarged at load.
                                    ReDim pb_sBackupMasterFile(12, gl_MAX_RECORDS_BASELINE)
                                Catch ex As Exception
                                    MsgBox("Not enough memory to complete this operation, open file is too large!", vbCritical + vbOKOnly, "Insufficent Memory To Merge!")
                                    Return False

                                End Try
                            End If
                            Return False
                        End If

                        'Refresh the focus:
                        Me.Focus()
                    End If
                End If

                'Populate the destination array with matching values - unmerged values.

                'Set the file row counter to zero:
                lAppendedRowCnt = 0

                'Control of file loading errors also:
                If gl_lMasterFileMax > -1 Then

                    buttNext.Enabled = False
                    MergeProgressBar.Value = 0

                    'Check if any values in the source file match the backup dest file.
                    For lSourceRowCnt = 0 To gl_lMasterFileMax
                        Application.DoEvents()
                        ' Cancel during the merge: its click has put the open list back.
                        If pb_bCancelClicked = True Then Return False

                        bDuplicate = False

                        'If we are merging selected items then let's just check for selection.
                        If (optSelectedItems.Checked And gl_sMasterFileArray(7, lSourceRowCnt) = LABEL_CHECKED) Or optAllItems.Checked Then
                            For lBackupMasterFileRowCnt = 0 To pb_lBackupMasterMax
                                ' Rows count as duplicates only when both column 0 and column 6
                                ' match. Every backup row is scanned, so a source row that matches
                                ' several rows prompts once for each match.
                                If (pb_sBackupMasterFile(0, lBackupMasterFileRowCnt) = gl_sMasterFileArray(0, lSourceRowCnt)) And (pb_sBackupMasterFile(6, lBackupMasterFileRowCnt) = gl_sMasterFileArray(6, lSourceRowCnt)) Then
                                    bDuplicate = True

                                    'Run the Duplicate Strings Panel:
                                    DuplicatePanel.Visible = True

                                    txtDuplicateText.Text = gl_sMasterFileArray(0, lSourceRowCnt) & vbLf & Chr(13) & " Already exists, please select action"
                                    'Wait until the user answers:
                                    While (iSelection = 0 And pb_bCancelClicked = False)
                                        Application.DoEvents()
                                    End While
                                    If pb_bCancelClicked = True Then
                                        Me.Close()
                                        Return False
                                    End If
                                    DuplicatePanel.Visible = False
                                    'See what if clicked: 1 = replace, 2 = add, 3 cancel.
                                    Select Case iSelection
                                        Case 1 'Replace
                                            'Overwrite the other values.
                                            For iDestCounter = 0 To 12
                                                pb_sBackupMasterFile(iDestCounter, lBackupMasterFileRowCnt) = gl_sMasterFileArray(iDestCounter, lSourceRowCnt)
                                            Next iDestCounter
                                            ' Replace overwrites the matched backup row in place,
                                            ' so the appended-row count does not change.
                                            iSelection = 0
                                        Case 2 'Add
                                            'Tell me me haven't got a complete duplicate:
                                            For iDestCounter = 0 To 12
                                                ' Appended rows go after the original rows. With an
                                                ' original max of 9, the first addition lands at row
                                                ' 10 and the second at row 11.
                                                pb_sBackupMasterFile(iDestCounter, (pb_lBackupMasterMax + lAppendedRowCnt + 1)) = gl_sMasterFileArray(iDestCounter, lSourceRowCnt)
                                            Next iDestCounter
                                            'Increment the pointer:
                                            lAppendedRowCnt = lAppendedRowCnt + 1
                                            iSelection = 0
                                        ' Skip leaves the backup as it is. The row is still marked
                                        ' as a duplicate, so it is not appended below.
                                        Case 3 'Cancel
                                            iSelection = 0
                                    End Select
                                End If
                            Next lBackupMasterFileRowCnt
                        End If

                        'If no duplicates exist, then merge the item in the primary file to the 
                        'new destination file.
                        If (bDuplicate = False) Then
                            If optSelectedItems.Checked = True And gl_sMasterFileArray(7, lSourceRowCnt) = LABEL_CHECKED Then
                                For lSourceCounter = 0 To 12
                                    ' The same append slot as the Add answer, so appended rows
                                    ' stay contiguous whichever path adds them.
                                    pb_sBackupMasterFile(lSourceCounter, (pb_lBackupMasterMax + lAppendedRowCnt + 1)) = gl_sMasterFileArray(lSourceCounter, lSourceRowCnt)
                                Next lSourceCounter
                                lAppendedRowCnt = lAppendedRowCnt + 1
                            ElseIf optAllItems.Checked = True Then
                                For lSourceCounter = 0 To 12
                                    pb_sBackupMasterFile(lSourceCounter, (pb_lBackupMasterMax + lAppendedRowCnt + 1)) = gl_sMasterFileArray(lSourceCounter, lSourceRowCnt)
                                Next lSourceCounter
                                lAppendedRowCnt = lAppendedRowCnt + 1
                            End If
                        End If

                        'Control the progress bar:
                        If lSourceRowCnt > 0 And gl_lMasterFileMax > 0 Then
                            ' For example, row 25 of max 100 gives 25. The max > 0 test avoids
                            ' dividing by zero for a one-row file.
                            MergeProgressBar.Value = (lSourceRowCnt / gl_lMasterFileMax) * 100
                        Else
                            MergeProgressBar.Value = 100
                        End If

                    Next lSourceRowCnt

                    'Reset the main array so that we can populate it with 
                    'the original data + merge data:
                    For lSourceRowCnt = 0 To gl_MAX_RECORDS
                        For lBackupMasterFileRowCnt = 0 To 12
                            gl_sMasterFileArray(lBackupMasterFileRowCnt, lSourceRowCnt) = vbNullString
                        Next lBackupMasterFileRowCnt
                    Next lSourceRowCnt
                End If

                'Move the backup array data and appended data back into the main array:
                For lSourceRowCnt = 0 To pb_lBackupMasterMax + lAppendedRowCnt
                    For lBackupMasterFileRowCnt = 0 To 12
                        gl_sMasterFileArray(lBackupMasterFileRowCnt, lSourceRowCnt) = pb_sBackupMasterFile(lBackupMasterFileRowCnt, lSourceRowCnt)
                    Next lBackupMasterFileRowCnt
                Next lSourceRowCnt

                'Setting the file change flag:
                gl_bChangesMade = True

                'Update the flags to indicate that there is a max 
                'limit to the array:
                gl_lMasterFileMax = (pb_lBackupMasterMax + lAppendedRowCnt)
                buttNext.Enabled = True
                buttNext.Text = "Merge"
                buttCancel.Enabled = True
                grpOptions.Visible = False
                lblFinishMessage.Visible = True

                Return True

            ' The main array now holds the merged rows, so the list is reinitialised from it
            ' before closing.
            Case 2
                objListEventsManager = New LabelListEventsManager
                objListEventsManager.ListEventsManager(gl_hMainFormHandle, EV_LIST_INITIALISE)
                gl_bNullRowAdded = False
                Me.Close()
        End Select

    End Function

    Private Sub buttNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttNext.Click

        ' Clicks advance only from states 0 to 2, and a click in any other state does nothing.
        If pb_iState >= 0 And pb_iState <= 2 Then
            pb_iState = pb_iState + 1
            'Get the state of the form for this state:
            If Not UpdateFormState() Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub buttCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttCancel.Click
        Dim objListEvents As New LabelListEventsManager
        pb_bCancelClicked = True
        'If we are in the merge state and the user decides to click cancel
        'then let's quit and re-establish the file to its original state:
        If pb_iState = 1 Then
            ' Restores the max saved at load, then the rows from the snapshot that the merge
            ' took first, and the change flag as it was at load.
            gl_lMasterFileMax = pb_lOriginalFileMax
            objListEvents.bInstigateUndoAction()
            gl_bChangesMade = pb_bOriginalChangesMade
        End If
        Me.Close()
    End Sub

    Private Sub buttReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttReplace.Click
        iSelection = 1
    End Sub

    Private Sub buttAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttAdd.Click
        iSelection = 2
    End Sub

    Private Sub buttDuplicateCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttDuplicateCancel.Click
        iSelection = 3
    End Sub


End Class
