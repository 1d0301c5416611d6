' Keeps the label records in the global array gl_sMasterFileArray in step with the main form's
' list grid and edit controls. The array is indexed by field (0 to 12) and then by record (0 to
' gl_lMasterFileMax, which is -1 when there are no records). ListEventsManager handles the list
' events: it rebuilds the grid table from the array, writes the edit fields into the array on add
' or change, packs out selected rows on delete, flips print markers and loads a clicked row back
' into the edit fields. Grid row i shows record i, with the No. column holding i + 1, so grid row
' indexes are used directly as array indexes. Add, change, delete and select-all first snapshot
' the array through bInvokeUndoActions, so bInstigateUndoAction can restore one level, and most
' handlers fall back to a full rebuild of the list when an exception occurs.
Option Strict Off
Option Explicit On
''' <summary>
''' Holds no fields of its own; all state lives in globals and on the main form, so separate
''' instances can be created freely, as the undo methods do.
''' </summary>
Public Class LabelListEventsManager

    ''' <summary>
    ''' Runs the list event chosen by iListEvent against the shared array and MainForm's
    ''' objListTable; the add, delete, select-all, select and preview handlers call back into this
    ''' method with EV_LIST_INITIALISE on any exception, so a failure ends in a list rebuilt from
    ''' whatever the array then holds.
    ''' </summary>
    Function ListEventsManager(ByVal MainForm As LabelTasks.frmLabelTasks, ByVal iListEvent As Long) As Boolean

        Dim i As Long
        Dim X As Long
        Dim Y As Long
        Dim iLastKeptRecord As Long = 0
        Dim lRow As Long = 0
        Dim lColumn As Long = 0
        Dim lNextCell As Long = 0
        Dim m_objAdj_DataGrid As New Adjust_DataGrid
        Dim m_objLabelDetailsEventsManager As New LabelDetailsEventsManager
        Dim iTempMaxRows As Long = 0
        Dim iRecord As Long = 0
        Dim iSavedListAddition As Long = 0
        Dim iLoopEscape As Long = 0
        ' A fresh table style is made on each call and, in the initialise event, replaces the
        ' grid's styles with header sorting turned off, so grid row order keeps matching array
        ' order.
        Dim m_objDataGridTableStyle As New System.Windows.Forms.DataGridTableStyle

        Select Case iListEvent

            Case EV_LIST_INITIALISE
                ' ------------------------------------------
                ' Triggered by the Field_Change and Form_Load events.
                ' Refreshes the list from the member array.
                ' ------------------------------------------

                Try
                    With MainForm

                        ' Clear removes the rows but keeps the columns, so the column setup below
                        ' only has to run once, guarded by the global bObjListTableInitialised.
                        .objListTable.Clear()
                        .SelectedLabelsGrid.TableStyles.Clear()
                        .SelectedLabelsGrid.TableStyles.Add(m_objDataGridTableStyle)
                        .SelectedLabelsGrid.TableStyles(0).AllowSorting = False
                        If bObjListTableInitialised = False Then
                            ' one-off table setup
                            bObjListTableInitialised = True
                            ' ---------------------------------------------
                            ' Add the columns for the non-hidden columns.....
                            ' ---------------------------------------------
                            ' Add the No. Column......
                            .objListColumn = New System.Data.DataColumn
                            .objListColumn.DataType = Type.GetType("System.String")
                            ' The column name carries a trailing space, and every later lookup by
                            ' name must use "No. " exactly as written here.
                            .objListColumn.ColumnName = "No. "
                            .objListColumn.MaxLength = 10
                            .objListTable.Columns.Add(.objListColumn)
                            ' ---------------------------------------------
                            ' Add the Description Column......
                            .objListColumn = New System.Data.DataColumn
                            .objListColumn.DataType = Type.GetType("System.String")
                            .objListColumn.ColumnName = "Description"
                            .objListColumn.MaxLength = 35
                            .objListTable.Columns.Add(.objListColumn)
                            ' ---------------------------------------------
                            ' Add the Qty Column......
                            .objListColumn = New System.Data.DataColumn
                            .objListColumn.DataType = Type.GetType("System.String")
                            .objListColumn.ColumnName = "Qty"
                            .objListColumn.MaxLength = 3
                            .objListTable.Columns.Add(.objListColumn)
                            ' ---------------------------------------------
                            ' Add the Label Type Column......
                            .objListColumn = New System.Data.DataColumn
                            .objListColumn.DataType = Type.GetType("System.String")
                            .objListColumn.ColumnName = "Label Type"
                            .objListColumn.MaxLength = 13
                            .objListTable.Columns.Add(.objListColumn)
                            ' ---------------------------------------------
                            ' Add the Print - select for printing - Column......
                            .objListColumn = New System.Data.DataColumn
                            .objListColumn.DataType = Type.GetType("System.String")
                            ' Print is the fifth column, index 4, which is the column number
                            ' EV_LIST_SELECT tests to decide that a click toggles the print
                            ' marker.
                            .objListColumn.ColumnName = "Print"
                            .objListTable.Columns.Add(.objListColumn)
                        End If

                        'Do the add here for each row in the array !!
                        ' -------------------------------------
                        ' Can now add the non-null array rows to the table.....
                        ' --------------------------------------
                        .Cursor = Cursors.WaitCursor
                        ' The grid is unbound while rows are added so it does not react to each
                        ' insert; it is bound again once all rows are in.
                        .SelectedLabelsGrid.DataSource = Nothing

                        ' Rows are loaded only when a file is open and at least one record exists;
                        ' otherwise the list is flagged empty and the grid is bound to the cleared
                        ' table.
                        If gl_bFileOpen = True And gl_lMasterFileMax > -1 Then
                            Application.DoEvents()
                            For i = 0 To gl_lMasterFileMax
                                .objListRow = .objListTable.NewRow()
                                ' Str puts a leading space before a non-negative number, so record
                                ' 0 shows as " 1" and record 9 as " 10".
                                .objListRow("No. ") = (Str(i + 1))
                                .objListRow("Description") = gl_sMasterFileArray(0, i)
                                .objListRow("Qty") = gl_sMasterFileArray(8, i)
                                ' Field 4 holds the label type as a combo index in text form; Val
                                ' and then CInt turn it into the index of the item shown, so "2"
                                ' displays the third entry of ComboType.
                                .objListRow("Label Type") = gl_hMainFormHandle.ComboType.Items(CInt(Val(gl_sMasterFileArray(4, i))))
                                .objListRow("Print") = gl_sMasterFileArray(7, i)
                                .objListTable.Rows.Add(.objListRow)
                                ' Row 0 is skipped so a single record (max 0) never divides by
                                ' zero; with max 4, row 2 sets the bar to 50 and row 4 sets it to
                                ' 100.
                                If i > 0 Then .ListProgressBar.Value = ((i / gl_lMasterFileMax) * 100)
                            Next i
                            gl_bListEmpty = False
                            ' A remembered row that no longer exists, for example after a delete
                            ' shortened the list, falls back to the first row so the current-row
                            ' assignment below stays in range.
                            If gl_lLastReferencedItem > gl_lMasterFileMax Or gl_lLastReferencedItem < 0 Then gl_lLastReferencedItem = 0
                        Else
                            ' There's no file/no records
                            gl_bListEmpty = True
                        End If
                        '# finally bind the datagrid to the table
                        .SelectedLabelsGrid.DataSource = .objListTable
                        Call Adjust_DataGrid.ColWidthNegotiate(.SelectedLabelsGrid, gl_lMasterFileMax, 270)
                        ' An empty grid has no row to make current (Mono's grid then throws and
                        ' never moves its current row again).
                        If Not gl_bListEmpty Then .SelectedLabelsGrid.CurrentRowIndex = CInt(gl_lLastReferencedItem)
                        ' The rebuilt table has no blank placeholder row, so the flag is cleared;
                        ' this lets AddNullRow append one later and stops the add event from
                        ' removing a real row as if it were the placeholder.
                        gl_bNullRowAdded = False
                        ToggleListControls()
                        .Cursor = Cursors.Default
                    End With
                Catch myError As System.Exception
                    With MainForm
                        .Cursor = Cursors.Default
                        ' The rows read so far are shown, and the user is told the list is not whole.
                        .SelectedLabelsGrid.DataSource = .objListTable
                        ' The empty flag follows the rows actually loaded before the failure, so
                        ' ToggleListControls enables list actions only when something is shown.
                        gl_bListEmpty = (.objListTable.Rows.Count = 0)
                    End With
                    ToggleListControls()
                    MsgBox("Unable to list all the labels! " & myError.Message, MsgBoxStyle.Exclamation, "Label Tasks")
                End Try

            Case EV_LIST_ADD
                ' ------------------------------------------
                ' Triggered by the Butt_Add_Click and Butt_Change_Click events.
                ' The current set of details in the edit labels group frame
                ' is read, written to the array and the matching row of the
                ' List is updated or appended.
                ' ------------------------------------------
                Try
                    With MainForm

                        ' The value on entry is put back after the grid and details-manager calls
                        ' below, so the choice of current row at the end of the add depends on the
                        ' value the add started with.
                        iSavedListAddition = gl_iListAddition

                        ' The edit fields are written to the array only when a selection exists;
                        ' the undo snapshot is taken inside each branch, before the array is
                        ' touched.
                        If gl_bSelectionExists Then

                            If gl_bChangeButtonClicked = True Then

                                ' Change mode snapshots before the record is overwritten, so undo
                                ' brings back the old values; lNextCell stays 0 when the
                                ' remembered row is out of range.
                                bInvokeUndoActions()

                                If gl_lLastReferencedItem >= 0 And gl_lLastReferencedItem <= gl_lMasterFileMax Then
                                    lNextCell = gl_lLastReferencedItem
                                End If

                            Else

                                ' In add mode the user can decline on a duplicate name or barcode,
                                ' and the function then leaves before any snapshot or change is
                                ' made.
                                If bIgnoreFoundDuplicates() = False Then
                                    Exit Function
                                End If

                                ' The snapshot is taken before the count grows, so undo returns to
                                ' the previous number of records.
                                bInvokeUndoActions()

                                ' The new record goes one past the old last record: max 2 becomes
                                ' 3 and the fields are written at index 3.
                                gl_lMasterFileMax = gl_lMasterFileMax + 1
                                lNextCell = gl_lMasterFileMax

                            End If


                            ' The thirteen fields are stored as text in a fixed order that the
                            ' list, the details loader and the duplicate check all index by
                            ' number: 0 name, 1 price, 2 bin location, 3 VAT, 4 label type index,
                            ' 5 pack size, 6 barcode, 7 print marker, 8 quantity, 9 product code,
                            ' 10 and 11 promotion start and end, 12 RSP price.
                            gl_sMasterFileArray(0, lNextCell) = .txtProductName.Text
                            gl_sMasterFileArray(1, lNextCell) = .txtPrice.Text
                            gl_sMasterFileArray(2, lNextCell) = .txtBinLocation.Text
                            gl_sMasterFileArray(3, lNextCell) = .txtVAT.Text
                            gl_sMasterFileArray(4, lNextCell) = CStr(.ComboType.SelectedIndex)
                            gl_sMasterFileArray(5, lNextCell) = .txtPackSize.Text
                            gl_sMasterFileArray(6, lNextCell) = .txtBarcode.Text
                            ' Field 7 holds one of two markers, LABEL_CHECKED or LABEL_X;
                            ' lCountCheckedItems and the print toggles compare against exactly
                            ' these.
                            If .checkSelectedForPrinting.Checked = True Then
                                gl_sMasterFileArray(7, lNextCell) = LABEL_CHECKED
                            Else
                                gl_sMasterFileArray(7, lNextCell) = LABEL_X
                            End If

                            gl_sMasterFileArray(8, lNextCell) = .txtQuantityToPrint.Text

                            gl_sMasterFileArray(9, lNextCell) = .txtProductCode.Text
                            gl_sMasterFileArray(10, lNextCell) = .txtPromoStart.Text
                            gl_sMasterFileArray(11, lNextCell) = .txtPromoEnd.Text
                            gl_sMasterFileArray(12, lNextCell) = .txtRSPrice.Text

                        End If

                        If gl_bChangeButtonClicked Then
                            ' Find the relevant ROW - get the data and change it !!
                            If gl_bListEmpty = False Then
                                ' Change mode edits the existing grid row in place, found at the
                                ' record's own index because row i shows record i.
                                .objListRow = .objListTable.Rows(lNextCell)
                            Else : Exit Function
                            End If
                        Else
                            .objListRow = .objListTable.NewRow()
                            ' A new record becomes the remembered row, which the selection logic
                            ' below falls back to.
                            gl_lLastReferencedItem = lNextCell
                        End If

                        .objListRow("No. ") = (Str(lNextCell + 1))

                        .objListRow("Description") = gl_sMasterFileArray(0, lNextCell)
                        .objListRow("Qty") = gl_sMasterFileArray(8, lNextCell)
                        .objListRow("Label Type") = gl_hMainFormHandle.ComboType.Items(CInt(Val(gl_sMasterFileArray(4, lNextCell))))
                        .objListRow("Print") = gl_sMasterFileArray(7, lNextCell)

                        If gl_bChangeButtonClicked = False Then
                            If gl_bNullRowAdded = True Then
                                ' The placeholder sits one past the old last record, which after
                                ' the count grew is the new max: with records 0 to 2 and the
                                ' placeholder at 3, max becomes 3, RemoveAt(3) drops the
                                ' placeholder, and the new row is appended in its place.
                                .objListTable.Rows.RemoveAt(gl_lMasterFileMax)
                            End If

                            ' The first row goes in while the grid is unbound: Mono's grid, bound to an
                            ' empty table, never moves its current row again after that add.
                            If gl_bListEmpty Then .SelectedLabelsGrid.DataSource = Nothing
                            .objListTable.Rows.Add(.objListRow)
                            If gl_bListEmpty Then .SelectedLabelsGrid.DataSource = .objListTable

                            ' The flag is cleared first because AddNullRow does nothing while it
                            ' is set; this way a fresh placeholder follows the new record.
                            gl_bNullRowAdded = False
                            AddNullRow()
                        End If

                        ' Column widths are renegotiated only when a row was added; a change keeps
                        ' the same row count.
                        If gl_bChangeButtonClicked = False Then Call Adjust_DataGrid.ColWidthNegotiate(.SelectedLabelsGrid, gl_lMasterFileMax, 300)

                        ' When a placeholder exists it is at max + 1, so the grid moves to that
                        ' blank row, ready for the next entry; otherwise the remembered record is
                        ' shown.
                        If gl_bNullRowAdded = True Then
                            .SelectedLabelsGrid.Select(gl_lMasterFileMax + 1)
                            .SelectedLabelsGrid.CurrentRowIndex = gl_lMasterFileMax + 1
                            .SelectedLabelsGrid.NavigateTo(gl_lMasterFileMax + 1, "Item Added:")
                        Else
                            ' This just starts the screen refresh !!
                            .SelectedLabelsGrid.Select(CInt(gl_lLastReferencedItem))
                            .SelectedLabelsGrid.CurrentRowIndex = CInt(gl_lLastReferencedItem)
                            .SelectedLabelsGrid.NavigateTo(CInt(gl_lLastReferencedItem), "Item Added:")
                        End If

                        ' ------------------------
                        m_objLabelDetailsEventsManager.bLabelDetailsManager(MainForm, EV_CANCEL)
                        ' -----------------------

                        gl_bChangesMade = True
                        ' The list now holds at least one record; this is cleared only after
                        ' AddNullRow, which still saw the value from before the add.
                        gl_bListEmpty = False
                        gl_iListAddition = iSavedListAddition

                        ' EV_LIST_SELECT sets gl_iListAddition to gl_iCurrentItem, so after a row
                        ' was picked from the list the current row stays on that record; in any
                        ' other case it moves to the last record.
                        If gl_iListAddition = gl_iCurrentItem Then
                            .SelectedLabelsGrid.CurrentRowIndex = CInt(gl_lLastReferencedItem)
                        Else
                            .SelectedLabelsGrid.CurrentRowIndex = CInt(gl_lMasterFileMax)
                        End If
                        ToggleListControls()

                    End With
                Catch myError As System.Exception
                    ' Any failure part-way through an add is settled by rebuilding the grid from
                    ' the array as it now stands.
                    ListEventsManager(MainForm, EV_LIST_INITIALISE)
                End Try

            Case EV_LIST_DELETE
                ' ------------------------------------------------
                ' Triggered by the butt_delete_click() event...
                ' ------------------------------------------------

                Try
                    With MainForm
                        ' A list holding only the placeholder row has no record to delete.
                        If gl_bNullRowAdded = True And gl_lMasterFileMax < 0 Then
                            ListEventsManager = False
                            Exit Function
                        End If

                        ' lRow is still 0 at this point, so this returns False whenever there are
                        ' no records.
                        If gl_lMasterFileMax < 0 Or lRow > gl_lMasterFileMax Then
                            ListEventsManager = False
                            Exit Function
                        End If

                        ' The temporary array is sized like the master array, 13 fields by
                        ' gl_MAX_RECORDS + 1 records, and then cleared, so no values from an
                        ' earlier delete remain beyond the packed rows.
                        ReDim gl_sTempStoreArray(12, gl_MAX_RECORDS)

                        For X = 0 To gl_MAX_RECORDS
                            For Y = 0 To 12  '---> number of fields

                                gl_sTempStoreArray(Y, X) = Nothing

                            Next Y
                        Next X

                        ' The snapshot is taken before packing, so undo restores the deleted
                        ' records in their original positions.
                        bInvokeUndoActions()

                        ' Starting at -1 leaves iLastKeptRecord as the index of the last kept record,
                        ' which becomes the new max. Of 5 rows with rows 1 and 3 selected, rows 0,
                        ' 2 and 4 are kept and the new max is 2; if every row is selected it ends
                        ' at -1, meaning empty.
                        iLastKeptRecord = -1

                        iTempMaxRows = -1

                        iLoopEscape = -1

                        For iRecord = 0 To gl_lMasterFileMax

                            ' Grid selection is read by record index because row i shows record i;
                            ' unselected records are packed into consecutive slots of the
                            ' temporary array in their original order.
                            If .SelectedLabelsGrid.IsSelected(iRecord) = False Then

                                iLastKeptRecord = iLastKeptRecord + 1  '--> basically counts rows

                                For Y = 0 To 12 '--> number of fields

                                    gl_sTempStoreArray(Y, iLastKeptRecord) = gl_sMasterFileArray(Y, iRecord)

                                Next Y

                                iTempMaxRows = iRecord

                            Else
                                ' Cleared while bound: Mono's grid keeps the selection of removed rows.
                                .SelectedLabelsGrid.UnSelect(iRecord)
                            End If

                        Next iRecord

                        ' The new max is the index of the last packed record, or -1 when every
                        ' record was selected.
                        gl_lMasterFileMax = iLastKeptRecord

                        ' The master array is emptied in full so no slot past the new last record
                        ' keeps old data, and the packed records are then copied back.
                        For X = 0 To gl_MAX_RECORDS

                            For Y = 0 To 12

                                gl_sMasterFileArray(Y, X) = Nothing

                            Next Y

                        Next X

                        For X = 0 To gl_lMasterFileMax

                            For Y = 0 To 12

                                gl_sMasterFileArray(Y, X) = gl_sTempStoreArray(Y, X)

                            Next Y

                        Next X

                        ' The list is rebuilt from the packed array: numbered anew, without the
                        ' placeholder row, and bound again.
                        ListEventsManager(MainForm, EV_LIST_INITIALISE)

                        ' Marks the data as changed, since records were removed.
                        gl_bChangesMade = True

                        ' Runs after the rebuild so the totals and print controls reflect the
                        ' reduced record count.
                        ToggleListControls()

                        ' The details fields are cleared because the record they showed may have
                        ' been deleted.
                        m_objLabelDetailsEventsManager.bLabelDetailsManager(MainForm, EV_CANCEL)

                        Application.DoEvents()

                    End With
                Catch myError As System.Exception
                    ListEventsManager(MainForm, EV_LIST_INITIALISE)
                End Try

            Case EV_LIST_SELECTALL
                ' -------------------------------------------------
                ' Triggered by the 'Butt_Check_All_Click and Butt_Uncheck_All_Click events.
                ' -------------------------------------------------

                Try
                    With MainForm

                        ' The snapshot lets undo return every record's previous print marker.
                        bInvokeUndoActions()

                        ' The grid is unbound while markers are rewritten and rebound afterwards.
                        .SelectedLabelsGrid.DataSource = Nothing

                        ' The direction comes from the menu text, which ToggleListControls sets to
                        ' the select wording only when no record is checked; so if even one of
                        ' five records is checked, this clears the marker on all five.
                        If MainForm.contextChangeAllSelect.Text = "Select All Labels For Printing" Then

                            ' set everything => *
                            For lRow = 0 To gl_lMasterFileMax
                                gl_sMasterFileArray(7, lRow) = LABEL_CHECKED

                                ' The grid row at the same index is updated, so the Print column
                                ' shows the new marker without a full rebuild.
                                .objListRow = .objListTable.Rows(lRow)
                                .objListRow("Print") = gl_sMasterFileArray(7, lRow)

                            Next lRow
                            .contextChangeAllSelect.Text = "Deselect All Labels For Printing"
                            .mnuEditSelectAll.Text = "Deselect All Labels For Printing"

                        Else

                            ' set everything => (x)
                            For lRow = 0 To gl_lMasterFileMax
                                gl_sMasterFileArray(7, lRow) = LABEL_X

                                .objListRow = MainForm.objListTable.Rows(lRow)

                                .objListRow("Print") = gl_sMasterFileArray(7, lRow)

                            Next lRow
                            .contextChangeAllSelect.Text = "Select All Labels For Printing"
                            .mnuEditSelectAll.Text = "Select All Labels For Printing"
                        End If

                        .SelectedLabelsGrid.DataSource = .objListTable
                        .contextChangeAllSelect.Enabled = True
                        .txtProductName.Focus()
                        ' After rebinding, the remembered row is made current again;
                        ' ToggleListControls then derives the menu wording from the new checked
                        ' count.
                        .SelectedLabelsGrid.CurrentRowIndex = CInt(gl_lLastReferencedItem)
                        ToggleListControls()
                    End With
                Catch myError As System.Exception
                    ListEventsManager(MainForm, EV_LIST_INITIALISE)
                End Try

            Case EV_LIST_SELECT
                Try
                    With MainForm

                        ' Loading another record would overwrite unsaved edits in the details
                        ' fields, so the user must deal with them first.
                        If (.pb_bDetailChangesMade = True) Then
                            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
                            Exit Function
                        End If


                        ' First save the screen coordinates of the selected cell
                        lColumn = .SelectedLabelsGrid.CurrentCell.ColumnNumber
                        lRow = .SelectedLabelsGrid.CurrentRowIndex

                        ' The blank placeholder row, one past the last record, has no array record
                        ' behind it, so clicking it clears the details instead of loading a
                        ' record.
                        If lRow = gl_lMasterFileMax + 1 And gl_bNullRowAdded = True Then
                            Call m_objLabelDetailsEventsManager.bLabelDetailsManager(gl_hMainFormHandle, EV_CANCEL)
                            Exit Function
                        End If

                        ' Any other index outside 0 to max has no record behind it and is ignored.
                        If lRow < 0 Or lRow > gl_lMasterFileMax Then Exit Function

                        ' Column 4 is the Print column; a click there flips the marker unless
                        ' gl_bIgnoreColClick is set, and a marker holding neither value is left as
                        ' it is.
                        If lColumn = 4 Then
                            ' Have clicked on the Print column.... - toggle the box selected/deselected....
                            If gl_bIgnoreColClick = False Then

                                If gl_sMasterFileArray(7, lRow) = LABEL_CHECKED Then
                                    gl_sMasterFileArray(7, lRow) = LABEL_X
                                ElseIf gl_sMasterFileArray(7, lRow) = LABEL_X Then
                                    gl_sMasterFileArray(7, lRow) = LABEL_CHECKED
                                End If

                            End If


                            ' The Print cell is refreshed from the array whether or not the marker
                            ' flipped.
                            .objListRow = .objListTable.Rows(lRow)
                            .objListRow("Print") = gl_sMasterFileArray(7, lRow)

                            ' Save a snapshot of the cell's contents
                            .SelectedLabelsGrid.Select(lRow)

                            .txtProductName.Text = gl_sMasterFileArray(0, lRow).TrimEnd(" "c)
                            .txtPrice.Text = gl_sMasterFileArray(1, lRow).TrimEnd(" "c)
                            .txtBinLocation.Text = gl_sMasterFileArray(2, lRow).TrimEnd(" "c)
                            .txtVAT.Text = gl_sMasterFileArray(3, lRow).TrimEnd(" "c)
                            ' The combo index is parsed with CInt; text that does not convert
                            ' raises an exception, and the catch rebuilds the list.
                            .ComboType.SelectedIndex = CInt(gl_sMasterFileArray(4, lRow).TrimEnd(" "c))
                            .txtPackSize.Text = gl_sMasterFileArray(5, lRow).TrimEnd(" "c)

                            ' only write the barcode if the record has one...
                            If Len(gl_sMasterFileArray(6, lRow)) > 0 Then
                                .txtBarcode.Text = gl_sMasterFileArray(6, lRow).TrimEnd(" "c)
                            Else
                                .txtBarcode.Text = vbNullString
                            End If

                            If gl_sMasterFileArray(7, lRow) = LABEL_CHECKED Then

                                .checkSelectedForPrinting.Checked = True

                            ElseIf gl_sMasterFileArray(7, lRow) = LABEL_X Then

                                .checkSelectedForPrinting.Checked = False

                            End If

                            .txtQuantityToPrint.Text = gl_sMasterFileArray(8, lRow).TrimEnd(" "c)

                            .txtProductCode.Text = gl_sMasterFileArray(9, lRow).TrimEnd(" "c)

                            .txtPromoStart.Text = gl_sMasterFileArray(10, lRow).TrimEnd(" "c)
                            .txtPromoEnd.Text = gl_sMasterFileArray(11, lRow).TrimEnd(" "c)
                            .txtRSPrice.Text = gl_sMasterFileArray(12, lRow).TrimEnd(" "c)
                            ' Flipping a marker changes the checked count, so the print buttons,
                            ' totals and select-all wording are refreshed, and the data is marked
                            ' as changed.
                            ToggleListControls()
                            gl_bChangesMade = True

                        Else
                            ' Save a snapshot of the cell's contents
                            .SelectedLabelsGrid.Select(lRow)

                            .txtProductName.Text = gl_sMasterFileArray(0, lRow).TrimEnd(" "c)
                            .txtPrice.Text = gl_sMasterFileArray(1, lRow).TrimEnd(" "c)
                            .txtBinLocation.Text = gl_sMasterFileArray(2, lRow).TrimEnd(" "c)
                            .txtVAT.Text = gl_sMasterFileArray(3, lRow).TrimEnd(" "c)
                            .ComboType.SelectedIndex = CInt(gl_sMasterFileArray(4, lRow).TrimEnd(" "c))
                            .txtPackSize.Text = gl_sMasterFileArray(5, lRow).TrimEnd(" "c)

                            If Len(gl_sMasterFileArray(6, lRow)) > 0 Then
                                .txtBarcode.Text = gl_sMasterFileArray(6, lRow).TrimEnd(" "c)
                            Else
                                .txtBarcode.Text = vbNullString
                            End If

                            If gl_sMasterFileArray(7, lRow) = LABEL_CHECKED Then

                                .checkSelectedForPrinting.Checked = True

                            ElseIf gl_sMasterFileArray(7, lRow) = LABEL_X Then

                                .checkSelectedForPrinting.Checked = False

                            End If

                            .txtQuantityToPrint.Text = gl_sMasterFileArray(8, lRow).TrimEnd(" "c)
                            .txtProductCode.Text = gl_sMasterFileArray(9, lRow).TrimEnd(" "c)
                            .txtPromoStart.Text = gl_sMasterFileArray(10, lRow).Trim(" "c)
                            .txtPromoEnd.Text = gl_sMasterFileArray(11, lRow).TrimEnd(" "c)
                            .txtRSPrice.Text = gl_sMasterFileArray(12, lRow).TrimEnd(" "c)

                        End If


                        .butt_Cancel.Enabled = True
                        .butt_Change.Enabled = True
                        .butt_Add.Enabled = True

                        ' The summary reads the text boxes just filled, so it must run after them.
                        UpdateSummaryPanel(MainForm)

                        ' Remembers the clicked row; setting gl_iListAddition to gl_iCurrentItem
                        ' records that the last action was a selection, which the add event checks
                        ' when choosing the current row.
                        gl_lLastReferencedItem = .SelectedLabelsGrid.CurrentRowIndex
                        gl_iListAddition = gl_iCurrentItem


                    End With
                Catch myError As System.Exception
                    ListEventsManager(MainForm, EV_LIST_INITIALISE)
                End Try

            Case EV_PREVIEW_SELECT


                Try
                    With MainForm

                        ' The row and column come from gl_lPassRefRow and gl_iPassRefCol rather
                        ' than the main grid; a negative row means no row, and nothing happens.
                        If gl_lPassRefRow < 0 Then Exit Function
                        lRow = gl_lPassRefRow


                        ' In the merge context the toggle honours gl_bIgnoreColClick; in any other
                        ' context a click on column 3 always flips the marker.
                        If gl_iListWindowContext = gl_iMergeContext Then
                            If gl_iPassRefCol = 3 Then
                                ' Have clicked on the Print column.... - toggle the box selected/deselected....
                                If gl_bIgnoreColClick = False Then

                                    If gl_sMasterFileArray(7, lRow) = LABEL_CHECKED Then
                                        gl_sMasterFileArray(7, lRow) = LABEL_X
                                    ElseIf gl_sMasterFileArray(7, lRow) = LABEL_X Then
                                        gl_sMasterFileArray(7, lRow) = LABEL_CHECKED
                                    End If

                                    ' Find the relevant ROW - get the data and change it !!
                                    objLabelListRow = objLabelListTable.Rows(lRow)
                                    ' Column 3 is the Select column of the preview table
                                    ' objLabelListTable, which mirrors field 7; the main list's
                                    ' Print column is not touched here.
                                    objLabelListRow("Select") = gl_sMasterFileArray(7, lRow)

                                End If
                            End If
                        Else
                            If gl_iPassRefCol = 3 Then
                                ' Have clicked on the Print column.... - toggle the box selected/deselected....

                                If gl_sMasterFileArray(7, lRow) = LABEL_CHECKED Then
                                    gl_sMasterFileArray(7, lRow) = LABEL_X
                                ElseIf gl_sMasterFileArray(7, lRow) = LABEL_X Then
                                    gl_sMasterFileArray(7, lRow) = LABEL_CHECKED
                                End If
                                objLabelListRow = objLabelListTable.Rows(lRow)
                                objLabelListRow("Select") = gl_sMasterFileArray(7, lRow)

                            End If

                        End If
                    End With
                Catch myError As System.Exception
                    ListEventsManager(MainForm, EV_LIST_INITIALISE)
                End Try

        End Select

    End Function
    ''' <summary>
    ''' Reaches the form through the global handle rather than a parameter, and derives enabled
    ''' states and totals from gl_bListEmpty, gl_lMasterFileMax and the checked count; the list
    ''' events call it at their end so the controls match the data.
    ''' </summary>
    Sub ToggleListControls()

        Dim m_ObjLabelTasks As LabelTasks.frmLabelTasks = gl_hMainFormHandle

        With m_ObjLabelTasks

            ' Select-all, delete and find need at least one record, so they follow the empty flag.
            .contextChangeAllSelect.Enabled = Not gl_bListEmpty
            .butt_Delete.Enabled = Not gl_bListEmpty
            ' Enable the Edit/delete Pulldown Edit menu item
            .mnuEditDelete.Enabled = Not gl_bListEmpty
            ' Enable the Edit/Select All Pulldown Edit menu item
            .mnuEditSelectAll.Enabled = Not gl_bListEmpty

            .butt_FindLabel.Enabled = Not gl_bListEmpty

            ' Enable the Find Label Pulldown Edit menu item
            .mnuEditFind.Enabled = Not gl_bListEmpty

            ' With no record checked, printing is disabled and the wording offers to select; with
            ' one or more checked, it offers to deselect, which is the text EV_LIST_SELECTALL
            ' reads to pick its direction.
            If lCountCheckedItems() = 0 Then
                .butt_PrintLabels.Enabled = False
                .mnuFilePrintLabels.Enabled = False
                .contextChangeAllSelect.Text = "Select All Labels For Printing"
                .mnuEditSelectAll.Text = "Select All Labels For Printing"
            Else
                .butt_PrintLabels.Enabled = True
                .mnuFilePrintLabels.Enabled = True
                .contextChangeAllSelect.Text = "Deselect All Labels For Printing"
                .mnuEditSelectAll.Text = "Deselect All Labels For Printing"
            End If

            ' Str adds a leading space, so max -1 shows " 0" and max 4 shows " 5".
            .lblLabelTotal.Text = Str(gl_lMasterFileMax + 1)
            .lblSelectedTotal.Text = Str(lCountCheckedItems())

            ' Preview and product-list printing follow the record count rather than the empty
            ' flag.
            If gl_lMasterFileMax < 0 Then
                .mnuFilePrintProductList.Enabled = False
                .butt_Preview.Enabled = False
            Else
                .mnuFilePrintProductList.Enabled = True
                .butt_Preview.Enabled = True
            End If

        End With
    End Sub
    ''' <summary>
    ''' Appends one blank placeholder row after the last record so the grid has a free line for the
    ''' next entry; gl_bNullRowAdded keeps it to a single placeholder and tells the add, delete and
    ''' select events that row max + 1 has no record behind it.
    ''' </summary>
    Sub AddNullRow()

        If gl_bNullRowAdded = False Then

            Dim m_ObjLabelTasks As LabelTasks.frmLabelTasks = gl_hMainFormHandle

            With m_ObjLabelTasks
                .objListRow = .objListTable.NewRow()
                ' Numbered one past the last record: with records 0 to 2 shown as " 1" to " 3",
                ' the placeholder shows " 4".
                .objListRow("No. ") = (Str(gl_lMasterFileMax + 2))
                .objListRow("Description") = gl_WHITE_SPACE
                .objListRow("Qty") = gl_WHITE_SPACE
                .objListRow("Label Type") = gl_WHITE_SPACE
                .objListRow("Print") = gl_WHITE_SPACE

                .objListTable.Rows.Add(.objListRow)

                gl_bNullRowAdded = True
                ' The remembered row is unselected so only the row made current below stays
                ' highlighted.
                .SelectedLabelsGrid.UnSelect(gl_lLastReferencedItem)

                ' When the list was empty before an add, the add event calls this while the flag
                ' still says empty, so the one new record at index max is made current; otherwise
                ' the placeholder at max + 1 is.
                If gl_bListEmpty = True Then
                    .SelectedLabelsGrid.CurrentRowIndex = CInt(gl_lMasterFileMax)
                    .SelectedLabelsGrid.Select(gl_lMasterFileMax)
                Else
                    .SelectedLabelsGrid.CurrentRowIndex = gl_lMasterFileMax + 1
                    .SelectedLabelsGrid.Select(gl_lMasterFileMax + 1)
                End If

            End With

        End If

    End Sub
    Sub UpdateSummaryPanel(ByVal MainForm As LabelTasks.frmLabelTasks)
        ' ----------------------------------------------------------
        ' Updates the summary panel from the fields of the label details.
        ' -----------------------------------------------------------

        With MainForm

            .lblSummaryProductName.Text = .txtProductName.Text

            ' The price always gets the currency symbol in front, even when the price box is
            ' empty.
            .lblSummaryPrice.Text = gl_sCurrencySymbol & .txtPrice.Text
            .lblSummaryPackSize.Text = .txtPackSize.Text

            ' Each optional field gets its caption only when it has text, and its label is cleared
            ' otherwise; a VAT of "20" shows as "20% VAT".
            If Len(.txtVAT.Text) > 0 Then
                .lblSummaryVATrate.Text = .txtVAT.Text & "% " & "VAT"

            Else
                .lblSummaryVATrate.Text = vbNullString
            End If

            .lblSummaryBarcode.Text = .txtBarcode.Text
            If Len(.txtBinLocation.Text) > 0 Then
                .lblSummaryBINlocation.Text = "LOCATION" & " - " & .txtBinLocation.Text
            Else
                .lblSummaryBINlocation.Text = vbNullString
            End If

            If Len(.txtProductCode.Text) > 0 Then
                .lblSummaryProductCode.Text = "CODE" & " - " & .txtProductCode.Text
            Else
                .lblSummaryProductCode.Text = vbNullString


            End If

            If Len(.txtPromoStart.Text) > 0 Then
                .lblSummaryPromoStart.Text = "PROM START" & " - " & .txtPromoStart.Text
            Else
                .lblSummaryPromoStart.Text = vbNullString
            End If

            If Len(.txtPromoEnd.Text) > 0 Then
                .lblSummaryPromoEnd.Text = "PROM END     " & " - " & .txtPromoEnd.Text
            Else
                .lblSummaryPromoEnd.Text = vbNullString
            End If

            If Len(.txtRSPrice.Text) > 0 Then
                .lblSummaryRSP.Text = "RSP" & " " & gl_sCurrencySymbol & .txtRSPrice.Text
            Else
                .lblSummaryRSP.Text = vbNullString

            End If
        End With

    End Sub
    ''' <summary>
    ''' Scans every record for an exact match of the edit form's name (field 0) or barcode (field 6)
    ''' and asks whether to add anyway; it returns False only when the user answers No, and True
    ''' when nothing matched or the user agreed.
    ''' </summary>
    Function bIgnoreFoundDuplicates() As Boolean

        Dim X As Long
        Dim iReply As Long = 0
        Dim bBarcodeFound As Boolean = False
        Dim bDescriptionFound As Boolean = False
        Dim myBarcode As String
        Dim myDescription As String
        Dim bProceedWithAdd As Boolean

        bBarcodeFound = False
        bDescriptionFound = False

        myBarcode = gl_hMainFormHandle.txtBarcode.Text
        myDescription = gl_hMainFormHandle.txtProductName.Text
        bProceedWithAdd = True

        For X = 0 To gl_lMasterFileMax

            If gl_sMasterFileArray(0, X) = myDescription Then
                bDescriptionFound = True
            End If

            ' A barcode counts only when Val reads it as greater than zero, so empty, zero or
            ' non-numeric barcodes never raise the prompt; "0000" is ignored while a matching
            ' "5012" is found.
            If gl_sMasterFileArray(6, X) = myBarcode And Val(gl_sMasterFileArray(6, X)) > 0 Then
                bBarcodeFound = True
            End If

            ' DoEvents keeps the form responsive while long lists are scanned.
            Application.DoEvents()

        Next X

        ' A name match takes precedence, so only one prompt is shown even when both the name and
        ' the barcode match.
        If bDescriptionFound = True Then
            iReply = MsgBox("A product with this description and / or Barcode already exists, do you want to add it anyway?", MsgBoxStyle.YesNo, "Label Tasks")
            If iReply = vbNo Then
                bProceedWithAdd = False
                Return bProceedWithAdd
            End If
        ElseIf bBarcodeFound = True Then
            iReply = MsgBox("A product with this barcode and / or Description already exists, do you want to add it anyway?", MsgBoxStyle.YesNo, "Label Tasks")
            If iReply = vbNo Then
                bProceedWithAdd = False
                Return bProceedWithAdd
            End If
        End If

        Return bProceedWithAdd

    End Function
    ''' <summary>
    ''' Takes a one-level undo snapshot: the undo array is cleared, records 0 to max are copied into
    ''' it, the undo menu items are enabled and gl_lUndoFileMax is set to the current max, so each
    ''' call replaces the previous snapshot; with max -1 the copy loop does not run and the snapshot
    ''' stands for an empty list.
    ''' </summary>
    Function bInvokeUndoActions() As Boolean

        Dim lUndoFileDepth As Long = 0
        Dim lUndoFieldWidth As Long = 0

        ReDim gl_sUndoFileArray(12, gl_MAX_RECORDS)

        'Initialise the UnDo File Array
        For lUndoFieldWidth = 0 To 12
            For lUndoFileDepth = 0 To gl_MAX_RECORDS
                gl_sUndoFileArray(lUndoFieldWidth, lUndoFileDepth) = Nothing
            Next lUndoFileDepth
        Next lUndoFieldWidth

        'Store the working table records into the UnDo array....
        For lUndoFieldWidth = 0 To 12
            For lUndoFileDepth = 0 To gl_lMasterFileMax
                gl_sUndoFileArray(lUndoFieldWidth, lUndoFileDepth) = gl_sMasterFileArray(lUndoFieldWidth, lUndoFileDepth)
            Next lUndoFileDepth
        Next lUndoFieldWidth

        ' ManageUndo uses only the global form handle, so a new instance behaves the same as this
        ' one.
        Dim m_objLabelListEventsManager As New LabelListEventsManager
        m_objLabelListEventsManager.ManageUndo(True)
        ' Make a note of the endpoint...
        gl_lUndoFileMax = gl_lMasterFileMax
        ' Endpoint made

    End Function
    ''' <summary>
    ''' Restores the snapshot into the master array, disables undo so one snapshot can be restored
    ''' only once, and rebuilds the list; exceptions are caught and dropped without a message.
    ''' </summary>
    Function bInstigateUndoAction() As Boolean

        Dim lUndoFieldWidth As Long
        Dim lUndoFileDepth As Long

        Dim m_objLabelListEventsManager As New LabelListEventsManager

        Try

            ' With a snapshot of at least one record, the master array is cleared in full and the
            ' saved records are copied back; -1 means the snapshot held an empty list, and any
            ' other value leaves the array as it is while still disabling undo and rebuilding.
            If gl_lUndoFileMax >= 0 Then

                For lUndoFieldWidth = 0 To 12
                    For lUndoFileDepth = 0 To gl_MAX_RECORDS
                        gl_sMasterFileArray(lUndoFieldWidth, lUndoFileDepth) = Nothing
                    Next lUndoFileDepth
                    Application.DoEvents()
                Next lUndoFieldWidth

                For lUndoFieldWidth = 0 To 12
                    For lUndoFileDepth = 0 To gl_lUndoFileMax
                        gl_sMasterFileArray(lUndoFieldWidth, lUndoFileDepth) = gl_sUndoFileArray(lUndoFieldWidth, lUndoFileDepth)
                    Next lUndoFileDepth
                    Application.DoEvents()
                Next lUndoFieldWidth

                ' Ensure the last record is set HERE
                gl_lMasterFileMax = gl_lUndoFileMax

            ElseIf gl_lUndoFileMax = -1 Then
                gl_lMasterFileMax = gl_lUndoFileMax
                gl_bListEmpty = True
            End If

            ManageUndo(False)
            gl_bChangesMade = True
            ' The rebuilt list starts without a placeholder row.
            gl_bNullRowAdded = False
            m_objLabelListEventsManager.ListEventsManager(gl_hMainFormHandle, EV_LIST_INITIALISE)


        Catch myError As System.Exception

        End Try

    End Function
    ''' <summary>
    ''' Enables or disables both undo entries, the Edit menu item and the list's context menu item,
    ''' together.
    ''' </summary>
    Function ManageUndo(ByVal bSwitch As Boolean) As Boolean

        gl_hMainFormHandle.mnuEditUndo.Enabled = bSwitch
        gl_hMainFormHandle.mnucontextLabelListUndo.Enabled = bSwitch

    End Function
    ''' <summary>
    ''' Counts records whose field 7 equals LABEL_CHECKED; with max -1 the loop does not run and the
    ''' count is 0.
    ''' </summary>
    Function lCountCheckedItems() As Long

        Dim X As Long

        lCountCheckedItems = 0

        For X = 0 To gl_lMasterFileMax
            If gl_sMasterFileArray(7, X) = LABEL_CHECKED Then lCountCheckedItems = lCountCheckedItems + 1
        Next X

    End Function
    ''' <summary>
    ''' Hands the security form to a new LabelDetailsEventsManager and returns its
    ''' bCodeUnlockByProxy result unchanged.
    ''' </summary>
    Function bCodeUnlock(ByVal unlockFormHandle As frmSecurity) As Boolean

        Dim m_ObjSecEvent As New LabelDetailsEventsManager
        Return m_ObjSecEvent.bCodeUnlockByProxy(unlockFormHandle)

    End Function

End Class
