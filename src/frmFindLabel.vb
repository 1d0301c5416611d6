''' <summary>
''' A search dialog over the master label list: the user enters a description fragment, a barcode or
''' both, and OK scans the records in order for matches. For each match it selects that row in the
''' main form's SelectedLabelsGrid and fires the list-select event. It then waits, pumping UI
''' messages, until Find Next sets the shared gl_bContinue flag or Cancel sets bCancelClicked.
''' gl_lSearchFileMax, shared with the rest of the program, counts the matches shown and decides
''' which end-of-search message appears.
''' </summary>
Public Class frmFindLabel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so code that opened the dialog can read after it closes whether it ended through
    ''' Cancel; it is also the flag that ends a search paused on a match.
    ''' </summary>
    Public bCancelClicked As Boolean = False

    ''' <summary>
    ''' The form stays hidden while both boxes are cleared and Find Next is disabled, then is shown
    ''' with focus in the description box, so every opening starts a fresh search.
    ''' </summary>
    Private Sub frmFindLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Hide()
        Call System.Windows.Forms.Application.DoEvents()

        Me.txtSearchText.Text = vbNullString
        Me.txtSearchBarcode.Text = vbNullString
        Me.FindPanel.Visible = True
        Me.buttFindNext.Enabled = False

        Call Application.DoEvents()

        Me.Show()
        Me.txtSearchText.Focus()

        Call System.Windows.Forms.Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Setting the flag before closing lets a search paused in buttOKSearch_Click leave its wait
    ''' loop and return without showing any further message.
    ''' </summary>
    Private Sub buttCancelSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttCancelSearch.Click

        bCancelClicked = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Releases the wait loop in buttOKSearch_Click so the scan carries on from the record after
    ''' the current match.
    ''' </summary>
    Private Sub buttFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttFindNext.Click


        gl_bContinue = True

    End Sub

    ''' <summary>
    ''' Scans records 0 to gl_lMasterFileMax. With a description only, any record whose field 0
    ''' contains it matches. With a barcode only, field 6 must equal it. With both, both must hold.
    ''' Matches are shown one at a time, in record order.
    ''' </summary>
    Private Sub buttOKSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOKSearch.Click

        Dim i As Long
        Dim j As Long
        Dim lResponse As Long

        Dim lBarcodeSearch As Boolean
        Dim lTextSearch As Boolean

        Dim lTextSearchFound As Boolean
        Dim sTextToSearch As String

        Dim sBarcodeToSearch As String
        Dim bDetailsFlag As Boolean

        Dim labellist_eventmanager As New LabelListEventsManager
        Dim labeldetails_eventmanager As New LabelDetailsEventsManager

        ' Resets every flag so an earlier search leaves nothing behind.
        lTextSearchFound = 0
        sBarcodeToSearch = vbNullString
        sTextToSearch = vbNullString
        lBarcodeSearch = 0
        lTextSearch = 0
        bDetailsFlag = 0

        ' Cleared here so a Find Next click made before this search cannot skip the first match.
        gl_bContinue = 0
        ' Counts the matches shown, less one: -1 until the first.
        gl_lSearchFileMax = -1
        ' Stops with a warning when both boxes are empty, because there would be nothing to match.
        If Me.txtSearchText.Text = vbNullString And _
             Me.txtSearchBarcode.Text = vbNullString Then

            lResponse = MsgBox("You Must Supply one or more of the following : Description or Barcode!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Label Tasks")

            Exit Sub
        End If

        If Len(Me.txtSearchText.Text) > 0 Then
            sTextToSearch = Me.txtSearchText.Text
            lTextSearch = 1
        End If

        If Len(Me.txtSearchBarcode.Text) > 0 Then

            sBarcodeToSearch = Me.txtSearchBarcode.Text
            lBarcodeSearch = 1
        End If

        ' With an empty list (gl_lMasterFileMax = -1) no scan runs and no message is shown.
        If gl_lMasterFileMax > -1 Then
            For j = 0 To gl_lMasterFileMax

                If lTextSearch = True Then

                    ' Checks the record's start first, without regard to case; the position loop
                    ' below runs only when that fails.
                    If (UCase(Strings.Left(gl_sMasterFileArray(0, j), Len(sTextToSearch))) = UCase(sTextToSearch)) Then
                        lTextSearchFound = 1
                    End If
                    If lTextSearchFound = 0 Then
                        ' Tries every start position where the text fits. Record "ABCDE" with text
                        ' "cd" tries i = 1 to 4 and matches at i = 3. When the text is longer than
                        ' the record, the upper bound is 0 or less and the loop does not run.
                        For i = 1 To (Len(gl_sMasterFileArray(0, j)) - Len(sTextToSearch) + 1)
                            If (UCase(Mid(gl_sMasterFileArray(0, j), i, Len(sTextToSearch))) = UCase(sTextToSearch)) Then
                                lTextSearchFound = 1
                            End If
                        Next i
                    End If

                    If lTextSearchFound = True Then
                        If lBarcodeSearch = True Then

                            ' The barcode must equal field 6 as a whole; a partial barcode does
                            ' not match.
                            If gl_sMasterFileArray(6, j) = sBarcodeToSearch Then

                                ' Clears the grid's current selection before moving it.
                                If gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex >= 0 Then
                                    gl_hMainFormHandle.SelectedLabelsGrid.UnSelect(gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex)
                                End If
                                ' When a row ten places below exists, that row is selected and the
                                ' select event fired first. The match at row j is then selected
                                ' last, so it becomes the current row.
                                If j + 10 <= gl_lMasterFileMax Then
                                    gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex = j + 10
                                    gl_hMainFormHandle.SelectedLabelsGrid.Select(j + 10)
                                    labellist_eventmanager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                                    gl_hMainFormHandle.SelectedLabelsGrid.UnSelect(j + 10)
                                End If

                                gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex = j
                                gl_hMainFormHandle.SelectedLabelsGrid.Select(j)
                                labellist_eventmanager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                                Me.Focus()
                                Me.buttFindNext.Enabled = True
                                gl_lSearchFileMax = gl_lSearchFileMax + 1
                                ' Keeps the dialog and main form responsive while paused, so the
                                ' Find Next or Cancel click can be handled and change one of the
                                ' two flags.
                                Do While gl_bContinue = False And bCancelClicked = False
                                    System.Windows.Forms.Application.DoEvents()

                                Loop
                                If bCancelClicked = True Then
                                    Exit Sub
                                End If
                                ' Cleared for the next match, or the next one found would not
                                ' pause.
                                gl_bContinue = 0
                            End If
                        Else
                            ' A description-only search has matched here; this shows the row in
                            ' the same way as the combined case above.
                            If gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex >= 0 Then
                                gl_hMainFormHandle.SelectedLabelsGrid.UnSelect(gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex)
                            End If
                            If j + 10 <= gl_lMasterFileMax Then
                                gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex = j + 10
                                gl_hMainFormHandle.SelectedLabelsGrid.Select(j + 10)

                                labellist_eventmanager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                                gl_hMainFormHandle.SelectedLabelsGrid.UnSelect(j + 10)
                            End If
                            gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex = j
                            gl_hMainFormHandle.SelectedLabelsGrid.Select(j)
                            labellist_eventmanager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                            Me.Focus()
                            Me.buttFindNext.Enabled = True
                            gl_lSearchFileMax = gl_lSearchFileMax + 1
                            Do While gl_bContinue = False And bCancelClicked = False
                                System.Windows.Forms.Application.DoEvents()

                            Loop
                            If bCancelClicked = True Then
                                Exit Sub
                            End If
                            gl_bContinue = 0
                        End If
                    End If
                    ' Reset for each record, or one match would carry over to every record after
                    ' it.
                    lTextSearchFound = 0

                ElseIf lBarcodeSearch = True Then
                    ' A barcode-only search compares field 6 alone; field 0 is not checked.
                    If gl_sMasterFileArray(6, j) = sBarcodeToSearch Then
                        If gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex >= 0 Then
                            gl_hMainFormHandle.SelectedLabelsGrid.UnSelect(gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex)
                        End If
                        If j + 10 <= gl_lMasterFileMax Then
                            gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex = j + 10
                            gl_hMainFormHandle.SelectedLabelsGrid.Select(j + 10)
                            labellist_eventmanager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                            gl_hMainFormHandle.SelectedLabelsGrid.UnSelect(j + 10)
                        End If
                        gl_hMainFormHandle.SelectedLabelsGrid.CurrentRowIndex = j
                        gl_hMainFormHandle.SelectedLabelsGrid.Select(j)

                        labellist_eventmanager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                        Me.Focus()
                        Me.buttFindNext.Enabled = True
                        gl_lSearchFileMax = gl_lSearchFileMax + 1
                        Do While gl_bContinue = False And bCancelClicked = False
                            System.Windows.Forms.Application.DoEvents()

                        Loop
                        If bCancelClicked = True Then
                            Exit Sub
                        End If
                        gl_bContinue = 0

                    End If

                End If
            Next j

            ' The scan ran to its end, one past the last record.
            If j = gl_lMasterFileMax + 1 Then
                ' A count of 0 or more means at least one match was shown, so the message says no
                ' further ones remain.
                If gl_lSearchFileMax >= 0 Then

                    lResponse = MsgBox("No More Matches Found!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Label Tasks")
                Else
                    lResponse = MsgBox("No Match Found!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Label Tasks")
                End If
                ' The scan is over, so Find Next has nothing to continue.
                Me.buttFindNext.Enabled = False

            End If
            ' Reached after the end-of-scan message, so with no matches this second message is
            ' shown as well.
            If gl_lSearchFileMax < 0 Then
                lResponse = MsgBox("No Match Found For Information Entered!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Label Tasks")
                Me.buttFindNext.Enabled = False

                Exit Sub
            End If
            ' Returns focus to the description box, ready for a new search.
            Me.txtSearchText.Focus()
        End If

    End Sub

    Private Sub txtSearchText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchText.KeyPress
        ' Character 13 is Enter, which starts the search just as OK does; the key-press arguments
        ' are passed where the click handler expects EventArgs.
        If Asc(e.KeyChar) = 13 Then
            Call buttOKSearch_Click(Me, e)
        End If
    End Sub

End Class
