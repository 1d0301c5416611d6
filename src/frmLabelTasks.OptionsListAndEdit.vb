' Drives the main label form's options menu, the label detail keyboard flow, the label list grid's
' mouse selection with drag-scrolling, and the commands that add, delete, find, preview, print,
' import, export and auto-save labels. Most list work is handed to a new LabelListEventsManager
' with an EV_LIST_* code, and detail checks to LabelDetailsEventsManager. The
' pb_bDetailChangesMade flag makes most list commands refuse to run until the details are added,
' updated or cleared. A drag is carried across handlers by pb_bMouseIsDown, pb_bDoScroll,
' pb_iLastScrollAction and pb_bPageDownSelectOccurred: MouseDown arms it, MouseMove runs the
' scroll loops, and MouseUp ends them and settles the selection. The list rows run from 0 to
' gl_lMasterFileMax, and a value below 0 means no rows.
Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form

#Region "Options Menu"

    ''' <summary>
    ''' Each options handler flips its own menu check, so the check mark is the stored setting; here
    ''' both unit-pricing detail labels follow it together.
    ''' </summary>
    Private Sub mnuOptionsUnitPricing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsUnitPricing.Click
        If mnuOptionsUnitPricing.Checked = True Then
            mnuOptionsUnitPricing.Checked = False
        ElseIf mnuOptionsUnitPricing.Checked = False Then
            mnuOptionsUnitPricing.Checked = True
        End If
        DetailLabel3.Visible = mnuOptionsUnitPricing.Checked
        DetailLabel4.Visible = mnuOptionsUnitPricing.Checked
    End Sub

    ''' <summary>
    ''' The barcode text box, its detail label and its summary label all take the same Visible
    ''' value, so they always appear or hide as a set.
    ''' </summary>
    Private Sub mnuOptionsBarcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsBarcode.Click
        If mnuOptionsBarcode.Checked = True Then
            mnuOptionsBarcode.Checked = False
        ElseIf mnuOptionsBarcode.Checked = False Then
            mnuOptionsBarcode.Checked = True
        End If
        txtBarcode.Visible = mnuOptionsBarcode.Checked 'options window tick
        DetailLabel7.Visible = mnuOptionsBarcode.Checked
        lblSummaryBarcode.Visible = mnuOptionsBarcode.Checked
    End Sub

    ''' <summary>
    ''' The pack size text box and its summary label share one Visible value taken from the flipped
    ''' check.
    ''' </summary>
    Private Sub mnuOptionsPackSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsPackSize.Click
        If mnuOptionsPackSize.Checked = True Then
            mnuOptionsPackSize.Checked = False
        ElseIf mnuOptionsPackSize.Checked = False Then
            mnuOptionsPackSize.Checked = True
        End If
        txtPackSize.Visible = mnuOptionsPackSize.Checked 'options window tick
        lblSummaryPackSize.Visible = mnuOptionsPackSize.Checked
    End Sub

    ''' <summary>
    ''' The timer runs only while this is checked, and AutoSaveTimer_Tick still applies its own
    ''' conditions before any save.
    ''' </summary>
    Private Sub mnuOptionsAutoSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsAutoSave.Click
        If mnuOptionsAutoSave.Checked = True Then
            mnuOptionsAutoSave.Checked = False
        ElseIf mnuOptionsAutoSave.Checked = False Then
            mnuOptionsAutoSave.Checked = True
        End If
        AutoSaveTimer.Enabled = mnuOptionsAutoSave.Checked
        mnuOptions.PerformClick()
    End Sub

#End Region

#Region "Label Details Button and Textbox event handlers"

    ''' <summary>
    ''' Enter or Tab moves on to the barcode box when barcodes are shown, or else to the print check
    ''' box; any other key puts the selection back to iLabelTypeIndex, the last index recorded by
    ''' ComboType_SelectedIndexChanged.
    ''' </summary>
    Private Sub ComboType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboType.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then
            If mnuOptionsBarcode.Checked = True Then
                txtBarcode.Focus()
            Else
                checkSelectedForPrinting.Focus()
            End If
        Else
            ComboType.SelectedIndex = iLabelTypeIndex
        End If
    End Sub

    ''' <summary>
    ''' Comparing a String to Nothing in VB is also true for an empty string, so leaving the combo
    ''' with no text restores the last recorded label type.
    ''' </summary>
    Private Sub ComboType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboType.Leave
        If ComboType.Text = Nothing Then
            ComboType.SelectedIndex = iLabelTypeIndex
        End If
    End Sub

    ''' <summary>
    ''' Enter or Tab ends with focus on the quantity-to-print box; a space flips the print check
    ''' box.
    ''' </summary>
    Private Sub checkSelectedForPrinting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles checkSelectedForPrinting.KeyPress
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then
            If mnuOptionsBarcode.Checked = True Then
                txtPackSize.Focus()
            Else
                checkSelectedForPrinting.Focus()
            End If
            txtQuantityToPrint.Focus()
        ElseIf e.KeyChar = " "c Then
            If checkSelectedForPrinting.Checked = True Then
                checkSelectedForPrinting.Checked = False
            ElseIf checkSelectedForPrinting.Checked = False Then
                checkSelectedForPrinting.Checked = True
            End If
        End If
    End Sub
#End Region

#Region "List Box Button and Textbox event handlers"
    ''' <summary>
    ''' The find form is created before the checks, so each early exit disposes of it. Searching is
    ''' refused while details have unsaved changes, or when gl_lMasterFileMax is below 0 and the
    ''' list has no rows.
    ''' </summary>
    Private Sub butt_FindLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_FindLabel.Click
        Dim frmFind As frmFindLabel
        Dim lResponse As Long
        lResponse = 0
        frmFind = New frmFindLabel
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            frmFind.Dispose()
            Exit Sub
        End If

        If gl_lMasterFileMax < 0 Then
            lResponse = MsgBox("You must add something to the list before searching!", MsgBoxStyle.Exclamation, "Label Tasks")
            frmFind.Dispose()
            Exit Sub
        Else
            frmFind.ShowDialog()
            frmFind.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Ends a click or drag on the list. The X position decides gl_bIgnoreColClick, a click in the
    ''' top 40 pixels with no multi-row selection shows a tip and rebuilds the list, and the find
    ''' and select-all controls are then enabled to suit the selection. A drag that reached an edge
    ''' is then settled. Any exception waits 2000 ms and reinitialises the list.
    ''' </summary>
    Private Sub SelectedLabelsGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedLabelsGrid.MouseUp
        Dim objListEvents As New LabelListEventsManager
        Dim iClicks As Integer
        Dim lCurrentSelect As Long
        Dim lLastSelect As Long
        Dim lLoopCounter As Long
        Dim objGrid As DataGrid
        Dim objErr As Exception

        iClicks = 0
        lCurrentSelect = 0
        lLastSelect = 0
        lLoopCounter = 0

        objGrid = SelectedLabelsGrid

        ' A release within 36 pixels of the grid's left edge, for example at X = 20, sets
        ' gl_bIgnoreColClick; at X = 37 or more it is cleared.
        If e.X <= 36 Then
            gl_bIgnoreColClick = True
        Else
            gl_bIgnoreColClick = False
        End If

        SelectedLabelsGrid.AllowSorting = False

        ' Y below 40 is the band at the top of the grid; the tip shows only when no multi-row
        ' selection is present.
        If e.Y < 40 And bBigSelectOccurred(SelectedLabelsGrid) = False Then
            MsgBox("Right click on this Label List to get a drop down menu. Click on the column titled 'Print' to check & uncheck label items.", vbInformation, "Label List Tip")

            ' The table's columns are cleared and bObjListTableInitialised reset before the
            ' manager is asked to initialise and then select.
            objListTable.Columns.Clear()
            bObjListTableInitialised = False
            objListEvents.ListEventsManager(Me, EV_LIST_INITIALISE)
            objListEvents.ListEventsManager(Me, EV_LIST_SELECT)
            Exit Sub
        End If

        ' A multi-row selection sets gl_bIgnoreColClick wherever the pointer was released.
        If bBigSelectOccurred(SelectedLabelsGrid) = True Then
            gl_bIgnoreColClick = True
        End If

        Try
            pb_bMouseIsDown = False
            ' Clearing pb_bMouseIsDown is what ends the While loops in DoScrollDown and
            ' DoScrollUp, which test it after each DoEvents call.
            Application.DoEvents()

            ' With only one row, gl_lMasterFileMax is 0, so this block is skipped and the code
            ' goes straight to the drag settling and the select event.
            If gl_lMasterFileMax > 0 Then

                ' Both ends being selected counts as select-all; with 5 rows, gl_lMasterFileMax is
                ' 4, so rows 0 and 4 must both be selected.
                If objGrid.IsSelected(0) = True And objGrid.IsSelected(gl_lMasterFileMax) = True Then
                    butt_SelectAll.Enabled = True
                    butt_FindLabel.Enabled = False
                    mnuEditFind.Enabled = False
                    mnucontextLabelListFind.Enabled = False
                ElseIf bBigSelectOccurred(SelectedLabelsGrid) = True Then
                    butt_SelectAll.Enabled = False
                    butt_FindLabel.Enabled = False
                    mnuEditFind.Enabled = False
                    mnucontextLabelListFind.Enabled = False
                Else
                    ' A plain single-row click raises the select event, enables all four controls
                    ' and exits before the drag settling below.
                    objListEvents.ListEventsManager(Me, EV_LIST_SELECT)
                    butt_SelectAll.Enabled = True
                    butt_FindLabel.Enabled = True
                    mnuEditFind.Enabled = True
                    mnucontextLabelListFind.Enabled = True
                    Exit Sub
                End If

            End If

            ' This runs only after a drag that reached an edge. It finds the first selected row,
            ' then the highest selected row after it, and unselects the rows after that one to the
            ' end of the list before making it the current row.
            If pb_bPageDownSelectOccurred = True Then
                For lLoopCounter = 0 To gl_lMasterFileMax
                    If objGrid.IsSelected(lLoopCounter) Then
                        lCurrentSelect = lLoopCounter
                        Exit For
                    End If
                Next

                ' The scan starts at the first selected row and keeps the highest selected index;
                ' with rows 3 to 7 selected, lCurrentSelect is 3 and lLastSelect is 7, and with
                ' none selected both stay 0.
                For lLoopCounter = lCurrentSelect To gl_lMasterFileMax
                    If objGrid.IsSelected(lLoopCounter) Then
                        lLastSelect = lLoopCounter
                    End If
                Next

                If lLastSelect < gl_lMasterFileMax And lLastSelect >= 0 Then
                    For lLoopCounter = lLastSelect + 1 To gl_lMasterFileMax
                        If objGrid.IsSelected(lLoopCounter) Then
                            objGrid.UnSelect(lLoopCounter)
                        End If
                    Next
                End If
                objGrid.CurrentRowIndex = lLastSelect

                ' Clearing the flag stops a later plain click from running this settling again.
                pb_bPageDownSelectOccurred = False
            End If
            objListEvents.ListEventsManager(Me, EV_LIST_SELECT)
        Catch objErr
            WaitEvent(2000)
            objListEvents.ListEventsManager(Me, EV_LIST_INITIALISE)
        End Try
        objGrid = Nothing
    End Sub

    ''' <summary>
    ''' Arms a drag. While detail changes are pending it shows the message and leaves
    ''' pb_bMouseIsDown unset, so MouseMove does nothing. Resetting pb_iLastScrollAction to 0 stops
    ''' the next move from re-anchoring on an earlier scroll's direction.
    ''' </summary>
    Private Sub SelectedLabelsGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedLabelsGrid.MouseDown

        ' With AllowSorting off, header clicks on the DataGrid do not sort it; MouseUp sets it off
        ' too.
        SelectedLabelsGrid.AllowSorting = False
        Try
            If pb_bDetailChangesMade = True Then
                MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
                Exit Sub
            End If

            pb_bMouseIsDown = True
            pb_bDoScroll = False
            pb_iLastScrollAction = 0

        Catch objErr As Exception
        End Try
    End Sub

    Private Sub SelectedLabelsGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SelectedLabelsGrid.KeyPress
        Try
        Catch objErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while the button is held. First it re-anchors on the previous scroll's direction:
    ''' 1, an up scroll, goes to the first selected row and 2, a down scroll, goes to the last. It
    ''' goes on only for a non-empty list holding a multi-row selection, then scrolls down near the
    ''' bottom edge or up in the top band. A position outside both bands sets
    ''' pb_bPageDownSelectOccurred for MouseUp and clears pb_bDoScroll, which ends any scroll loop
    ''' still running.
    ''' </summary>
    Private Sub SelectedLabelsGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedLabelsGrid.MouseMove
        Try

            If pb_bMouseIsDown = True Then

                If pb_iLastScrollAction = 1 Then
                    SelectFirstSelectedRegion()
                ElseIf pb_iLastScrollAction = 2 Then
                    SelectLastSelectedRegion()
                End If

                If gl_bListEmpty <> True Then
                    If bBigSelectOccurred(SelectedLabelsGrid) = False Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                ' For a grid 300 pixels high, Y of 291 or more starts a downward scroll, unless
                ' one is already running with pb_bDoScroll set.
                If e.Y > SelectedLabelsGrid.Height - 10 And pb_bMouseIsDown = True Then
                    If pb_bDoScroll = False Then
                        DoScrollDown()
                    End If
                    Exit Sub
                Else
                    pb_bPageDownSelectOccurred = True
                    pb_bDoScroll = False
                End If

                ' Y of 40 or less is the same top band that MouseUp treats as the tip area.
                If e.Y <= 40 And pb_bMouseIsDown = True Then
                    If pb_bDoScroll = False Then
                        DoScrollUp()
                    End If
                    Exit Sub
                Else
                    pb_bPageDownSelectOccurred = True
                    pb_bDoScroll = False
                End If

            End If

        Catch objErr As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Keeps extending the selection one row down per pass, starting from the row that was current
    ''' on entry, until the button is released or a nested MouseMove clears pb_bDoScroll. DoEvents
    ''' lets those MouseMove and MouseUp events run inside the loop. Once the row index passes
    ''' gl_lMasterFileMax it stops moving, but the loop keeps pumping messages until release.
    ''' Setting pb_iLastScrollAction to 2 makes the next MouseMove re-anchor on the last selected
    ''' row.
    ''' </summary>
    Private Sub DoScrollDown()
        Dim lSelection As Long
        lSelection = 0

        lSelection = SelectedLabelsGrid.CurrentRowIndex
        Try
            If gl_bListEmpty = True Then
                Exit Sub
            End If
            SelectLastSelectedRegion()
            pb_bDoScroll = True
            ' Each pass selects the row, makes it current and repaints before moving on, so the
            ' grid follows the pointer as it scrolls.
            While pb_bDoScroll = True And pb_bMouseIsDown = True
                If lSelection >= 0 And lSelection <= gl_lMasterFileMax Then
                    SelectedLabelsGrid.Select(lSelection)
                    SelectedLabelsGrid.CurrentRowIndex = lSelection
                    SelectedLabelsGrid.Refresh()
                    lSelection = lSelection + 1
                End If
                Application.DoEvents()
            End While
            pb_iLastScrollAction = 2
        Catch objErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors DoScrollDown but moves up one row per pass and stops moving below row 0. Setting
    ''' pb_iLastScrollAction to 1 makes the next MouseMove re-anchor on the first selected row.
    ''' </summary>
    Private Sub DoScrollUp()
        Dim lSelection As Long
        lSelection = 0

        lSelection = SelectedLabelsGrid.CurrentRowIndex
        Try
            If gl_bListEmpty = True Then
                Exit Sub
            End If
            SelectFirstSelectedRegion()
            pb_bDoScroll = True
            While pb_bDoScroll = True And pb_bMouseIsDown = True
                If lSelection >= 0 And lSelection <= gl_lMasterFileMax Then
                    SelectedLabelsGrid.Select(lSelection)
                    SelectedLabelsGrid.CurrentRowIndex = lSelection
                    SelectedLabelsGrid.Refresh()
                    lSelection = lSelection - 1
                End If
                Application.DoEvents()
            End While
            pb_iLastScrollAction = 1
        Catch objErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Scans every row and keeps the highest selected index, then selects it and makes it current.
    ''' If that row is 0, or nothing is selected, lLastSelect stays 0 and the grid is left
    ''' unchanged.
    ''' </summary>
    Public Function SelectLastSelectedRegion() As Boolean
        Dim objGrid As DataGrid
        Dim lLoopCounter As Long
        Dim lLastSelect As Long

        lLoopCounter = 0
        lLastSelect = 0

        Try
            objGrid = SelectedLabelsGrid
            If gl_bListEmpty <> True Then
                For lLoopCounter = 0 To gl_lMasterFileMax
                    If objGrid.IsSelected(lLoopCounter) Then
                        lLastSelect = lLoopCounter
                    End If
                Next
            End If
            If lLastSelect > 0 Then
                objGrid.Select(lLastSelect)
                objGrid.CurrentRowIndex = lLastSelect
            End If
            objGrid = Nothing
        Catch objErr As Exception
        End Try
    End Function

    ''' <summary>
    ''' Stops at the lowest selected index and makes it current; a first selected row of 0, or no
    ''' selection, leaves the grid unchanged because of the greater-than-0 test.
    ''' </summary>
    Public Function SelectFirstSelectedRegion() As Boolean
        Dim objGrid As DataGrid
        Dim lLoopCounter As Long
        Dim lFirstSelect As Long

        lLoopCounter = 0
        lFirstSelect = 0

        Try
            objGrid = SelectedLabelsGrid
            If gl_bListEmpty <> True Then
                For lLoopCounter = 0 To gl_lMasterFileMax
                    If objGrid.IsSelected(lLoopCounter) Then
                        lFirstSelect = lLoopCounter
                        Exit For
                    End If
                Next
            End If
            If lFirstSelect > 0 Then
                objGrid.Select(lFirstSelect)
                objGrid.CurrentRowIndex = lFirstSelect
            End If
            objGrid = Nothing
        Catch objErr As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the row just above or just below the current row is also selected. With
    ''' current row 5 it checks row 4, then row 6 if 6 is no more than gl_lMasterFileMax. An
    ''' exception, or no selected neighbour, gives False.
    ''' </summary>
    Public Function bBigSelectOccurred(ByVal GridList As DataGrid) As Boolean
        Dim lCurrentGridRow As Long
        lCurrentGridRow = 0

        Try
            lCurrentGridRow = GridList.CurrentRowIndex
            If lCurrentGridRow > 0 Then 'small select down
                If GridList.IsSelected(lCurrentGridRow - 1) Then
                    Return True
                End If
            End If
            If (lCurrentGridRow + 1) <= gl_lMasterFileMax Then
                If GridList.IsSelected(lCurrentGridRow + 1) Then 'Small select up
                    Return True
                End If
            End If
        Catch objErr As Exception
            Return False
        End Try
        Return False
    End Function

    ''' <summary>
    ''' objMousePosition is never set, so it keeps Point's default of (0, 0) and the change-all menu
    ''' opens at the button's top-left corner.
    ''' </summary>
    Private Sub butt_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_SelectAll.Click
        Dim objMousePosition As Point
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Exit Sub
        End If
        contextChangeAll.Show(sender, objMousePosition)
    End Sub

    ''' <summary>
    ''' Deleting uses the same pending-changes guard as the other list commands before
    ''' EV_LIST_DELETE.
    ''' </summary>
    Private Sub butt_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Delete.Click
        Dim objListEvents As New LabelListEventsManager
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Exit Sub
        End If
        objListEvents.ListEventsManager(Me, EV_LIST_DELETE)
    End Sub

    ''' <summary>
    ''' gl_iListWindowContext is set before the list window opens, so that window can tell it was
    ''' opened for preview. The window is disposed on both paths and focus returns here.
    ''' </summary>
    Private Sub butt_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Preview.Click
        Dim frmPreview As New frmListWindow
        Dim objListEvents As New LabelListEventsManager

        If gl_lMasterFileMax >= 0 Then
            gl_iListWindowContext = gl_iPreviewContext
            frmPreview.ShowDialog()
            ' The list shows the print marks ticked in the preview.
            objListEvents.ListEventsManager(Me, EV_LIST_INITIALISE)
        Else
            MsgBox("No labels to list!", MsgBoxStyle.Information, "Label Tasks")
        End If
        frmPreview.Dispose()
        Me.Focus()
    End Sub

    Private Sub AppTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppTimer.Tick
        gl_bWaiting = False
    End Sub

    ''' <summary>
    ''' The index kept here is the one the KeyPress and Leave handlers restore.
    ''' </summary>
    Private Sub ComboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboType.SelectedIndexChanged
        '*Stop tab moving beyond the combo box using the tab key
        iLabelTypeIndex = ComboType.SelectedIndex
        txtBarcode.Focus()
    End Sub

#End Region

#Region "Popup and Edit Menu Event Handlers"
    ''' <summary>
    ''' Select-all is passed on only when gl_bListEmpty is not set.
    ''' </summary>
    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Click
        Dim objListEvents As New LabelListEventsManager

        If gl_bListEmpty <> True Then
            objListEvents.ListEventsManager(Me, EV_LIST_SELECTALL)
        End If
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Click
        Dim objListEvents As New LabelListEventsManager

        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Exit Sub
        End If
        objListEvents.ListEventsManager(Me, EV_LIST_DELETE)
    End Sub

    ''' <summary>
    ''' The 'add something' message appears only when a file is open; with no rows and no open file
    ''' the form is disposed and nothing shows.
    ''' </summary>
    Private Sub mnuEditFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditFind.Click
        Dim frmFind As New frmFindLabel
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            frmFind.Dispose()
            Exit Sub
        End If

        If gl_lMasterFileMax < 0 And gl_bFileOpen = True Then
            MsgBox("You must add something to the list before searching!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Label Tasks")
            frmFind.Dispose()
            Exit Sub
        End If

        If gl_lMasterFileMax >= 0 Then
            butt_FindLabel.Enabled = False 'use for preventing locking during full control
            frmFind.ShowDialog()
            butt_FindLabel.Enabled = True 'use for preventing locking during full control
        End If
        frmFind.Dispose()
    End Sub

    ''' <summary>
    ''' Forwards to the preview button's handler only when the manager counts at least one checked
    ''' item.
    ''' </summary>
    Private Sub mnuToolsPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lCountlist As Long
        lCountlist = 0
        Dim objListEvents As New LabelListEventsManager

        If objListEvents.lCountCheckedItems() > 0 Then
            butt_Preview_Click(Me, e)
        Else
            MsgBox("No Labels Selected To Preview", vbInformation, "Label Tasks")
        End If
    End Sub

    ''' <summary>
    ''' After EV_CANCEL, clearing pb_bDetailChangesMade lets the guarded list commands run again.
    ''' </summary>
    Private Sub butt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Cancel.Click
        Dim objLabelDetailEvents As New LabelDetailsEventsManager

        objLabelDetailEvents.bLabelDetailsManager(Me, EV_CANCEL)
        pb_bDetailChangesMade = False
        txtProductName.Focus()
    End Sub

    ''' <summary>
    ''' The six validation steps run in order, 0 to 5, and the first one to fail stops the add. The
    ''' label type is checked next, then the entry is added and the pending-changes flag is cleared.
    ''' </summary>
    Private Sub butt_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Add.Click
        Dim objLabelDetailEvents As New LabelDetailsEventsManager
        Dim objListEvents As New LabelListEventsManager

        If objLabelDetailEvents.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY0) = False Then Exit Sub
        If objLabelDetailEvents.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY1) = False Then Exit Sub
        If objLabelDetailEvents.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY2) = False Then Exit Sub
        If objLabelDetailEvents.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY3) = False Then Exit Sub
        If objLabelDetailEvents.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY4) = False Then Exit Sub
        If objLabelDetailEvents.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY5) = False Then Exit Sub

        ' Index -1 (nothing chosen) and index 0 (the first entry) both fail this test, so only
        ' index 1 and up can be added.
        If ComboType.SelectedIndex < 1 Then
            MsgBox("You must select a Label Type before Adding!", vbExclamation, "No Label Type Selected.")
            Exit Sub
        End If
        gl_bSelectionExists = True
        objListEvents.ListEventsManager(Me, EV_LIST_ADD)
        pb_bDetailChangesMade = False 'prevent find
        butt_Cancel.Focus()
    End Sub

    ''' <summary>
    ''' Totals print quantities per label type, then opens the type print dialog. Column 7 of
    ''' gl_sMasterFileArray marks a row checked when it equals LABEL_CHECKED, column 8 holds its
    ''' quantity and column 4 its type. Types run from 1 to 4, and the flags and counters for all
    ''' four are reset first.
    ''' </summary>
    Private Sub butt_PrintLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_PrintLabels.Click

        Dim lCheckedLabels As Long
        lCheckedLabels = 0
        Dim lLabelTypeCounter As Long
        lLabelTypeCounter = 0
        Dim lMasterFileCounter As Long
        lMasterFileCounter = 0
        Dim lLoopCounter As Long
        lLoopCounter = 0
        Dim bUseDefaultTemplate As Boolean
        bUseDefaultTemplate = False

        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Exit Sub
        Else
            bUseDefaultTemplate = False
            For lLoopCounter = 1 To 4
                gl_bLabelTypes(lLoopCounter) = False
                gl_lLabelTypeCounter(lLoopCounter) = 0
            Next

            ' When the default-style option is on, the style dialog sets gl_iDefaultLabelIndex; a
            ' value of 0 or more makes every checked row count under that one type.
            If mnuOptionsUseLabelDefault.Checked Then
                gl_iLabelStyleContext = 0
                Dim objLabelStyle As New frmDefaultLabelStyle
                objLabelStyle.ShowDialog()
                objLabelStyle.Dispose()
                If gl_iDefaultLabelIndex >= 0 Then
                    bUseDefaultTemplate = True
                End If
            End If

            If bUseDefaultTemplate = True Then
                For lMasterFileCounter = 0 To gl_lMasterFileMax
                    If gl_sMasterFileArray(7, lMasterFileCounter) = LABEL_CHECKED Then
                        ' Val turns the quantity text into a number, and non-numeric text gives 0;
                        ' two checked rows holding "12" and "3" add 15 to the default type's
                        ' count.
                        gl_lLabelTypeCounter(gl_iDefaultLabelIndex) = gl_lLabelTypeCounter(gl_iDefaultLabelIndex) + Val(gl_sMasterFileArray(8, lMasterFileCounter))
                    End If
                    Application.DoEvents()
                Next
                gl_bLabelTypes(gl_iDefaultLabelIndex) = True
            Else
                For lLabelTypeCounter = 1 To 4
                    For lMasterFileCounter = 0 To gl_lMasterFileMax
                        ' For example, checked rows with type "2" and quantities "10" and "5",
                        ' plus an unchecked type "3" row, give gl_lLabelTypeCounter(2) = 15,
                        ' gl_bLabelTypes(2) = True, type 3 left False and lCheckedLabels = 1.
                        If Val(gl_sMasterFileArray(4, lMasterFileCounter)) = lLabelTypeCounter And gl_sMasterFileArray(7, lMasterFileCounter) = LABEL_CHECKED Then
                            gl_bLabelTypes(lLabelTypeCounter) = True
                            gl_lLabelTypeCounter(lLabelTypeCounter) = gl_lLabelTypeCounter(lLabelTypeCounter) + Val(gl_sMasterFileArray(8, lMasterFileCounter))
                        End If
                        Application.DoEvents()
                    Next
                    If gl_bLabelTypes(lLabelTypeCounter) = True Then
                        lCheckedLabels = lCheckedLabels + 1
                    End If
                Next
            End If

            Dim frmLabelType As New frmLabelTypePrint

            ' The main form stays disabled while the print dialog is open and is enabled again
            ' only after that dialog is disposed.
            Me.Enabled = False
            frmLabelType.ShowDialog()
            frmLabelType.Dispose()
            Me.Enabled = True

        End If
    End Sub
#End Region

#Region "Label Details Button and Textbox event handlers"
    ''' <summary>
    ''' Ticking or unticking the box moves focus straight to the quantity box.
    ''' </summary>
    Private Sub checkSelectedForPrinting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkSelectedForPrinting.CheckedChanged
        txtQuantityToPrint.Focus()
    End Sub
#End Region
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmAbout As New frmAboutForm
        frmAbout.ShowDialog()
        frmAbout.Dispose()
        Me.Focus()
    End Sub
    ''' <summary>
    ''' The check set here is read by butt_PrintLabels_Click to decide whether to ask for a default
    ''' label style.
    ''' </summary>
    Private Sub mnuOptionsUseLabelDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsUseLabelDefault.Click
        If mnuOptionsUseLabelDefault.Checked = True Then
            mnuOptionsUseLabelDefault.Checked = False
        ElseIf mnuOptionsUseLabelDefault.Checked = False Then
            mnuOptionsUseLabelDefault.Checked = True
        End If
        mnuOptions.PerformClick()
    End Sub
    ''' <summary>
    ''' Auto-save is held off through pb_bDontAutoSave for the whole import and released on every
    ''' path. With no file open, a new file is created and then the import form opens. An open file
    ''' with an empty list imports unless details have pending changes. A list that already has rows
    ''' is refused.
    ''' </summary>
    Private Sub mnuToolsImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsImport.Click
        If gl_bIsDemo = True Then
            MsgBox("Import Label Information is available on the Registered Version of Label Tasks.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Export Label Information.")
        Else
            pb_bDontAutoSave = True
            If gl_bFileOpen = False Then
                mnuFileNew_Click(Me, e)
                Dim frmImportInformation As New frmImport
                frmImportInformation.ShowDialog()
                frmImportInformation.Dispose()
            ElseIf gl_bListEmpty = True Then
                If pb_bDetailChangesMade Then
                    MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
                    pb_bDontAutoSave = False
                    Exit Sub
                End If
                Dim frmImportInformation As New frmImport
                frmImportInformation.ShowDialog()
                frmImportInformation.Dispose()
            Else
                MsgBox("You must open a New label file before Importing information.", MsgBoxStyle.Information, "Label Tasks Import")
            End If
            pb_bDontAutoSave = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the master file under gl_sFileName only when auto-save is not held off, a file is
    ''' open, there is at least one row and the name is not empty.
    ''' </summary>
    Private Sub AutoSaveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSaveTimer.Tick
        Dim objFileLoader As New FileIO
        If pb_bDontAutoSave = False And gl_bFileOpen = True And gl_lMasterFileMax > -1 And Len(gl_sFileName) > 0 Then
            objFileLoader.bFileManager(Me, SAVE_OP, MASTER_FILE, gl_sFileName)
        End If
    End Sub

    ''' <summary>
    ''' Export is refused while gl_bIsDemo is set, while details have pending changes, or when the
    ''' list is empty. Otherwise the save dialog opens with "*.TXT" as its name, and the progress
    ''' form is shown without blocking this form.
    ''' </summary>
    Private Sub mnuToolsExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsExport.Click
        Dim frmExportProg As frmExportProgress
        Dim lResponse As Long
        lResponse = 0
        Dim iColCount As Integer
        iColCount = 0
        Dim iRowCount As Integer
        iRowCount = 0
        Dim sWriteLine As String
        sWriteLine = Nothing

        If gl_bIsDemo = True Then
            MsgBox("Export Label Information is available on the Registered Version of Label Tasks.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Export Label Information.")
            Exit Sub
        End If

        gl_sExportFile = Nothing

        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Exit Sub
        End If

        If gl_bListEmpty Then
            lResponse = MsgBox("There is nothing to Export!", vbExclamation, "Export File")
            Exit Sub
        Else
            ' Establish the Dialog settings
            ExportFileDialog.Title = "Export File Create"
            ExportFileDialog.FileName = "*.TXT"

            'Display the dialog.
            ExportFileDialog.ShowDialog()
            'Start the export if the file name is valid
            Try
                gl_sExportFile = ExportFileDialog.FileName
                MsgBox(gl_sExportFile)

                ' "labels.txt" passes, since the test ignores case; "labels.csv" fails the
                ' extension test, and a name still equal to the "*.TXT" pattern is rejected.
                If Len(gl_sExportFile) > 0 And UCase(gl_sExportFile) <> "*.TXT" And UCase(Microsoft.VisualBasic.Right(gl_sExportFile, 4)) = ".TXT" Then
                    frmExportProg = New frmExportProgress
                    frmExportProg.Show()
                End If
            Catch objErr As Exception
                If Len(gl_sExportFile) > 0 And UCase(gl_sExportFile) <> "*.TXT" And UCase(Microsoft.VisualBasic.Right(gl_sExportFile, 4)) = ".TXT" Then
                    frmExportProg = New frmExportProgress
                    frmExportProg.Show()
                End If
            End Try
        End If
    End Sub
End Class
