''' <summary>
''' Lists the stored labels and lets the user check which ones to merge. The Select column of the
''' array is the stored choice.
''' </summary>
Public Class frmListWindow

  Public pb_bMouseIsDown As Boolean = False
  Public pb_bPageDownSelectOccurred As Boolean = False
  Public pb_bDoScroll As Boolean = False
  ''' <summary>
  ''' 0 means no scroll yet, 1 means the last scroll went up and 2 means it went down.
  ''' </summary>
  Public pb_iLastScrollAction As Integer = 0

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  Private Sub frmListWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim objLabelListEvents As New LabelListEventsManager

    Me.Hide()

    Application.DoEvents()

    Me.Text = "Labels To Merge"
    Me.Update()

    Me.Show()

    'initialise fields, show controls
    lblLabelCount.Text = "0"
    lblNumberSelected.Text = "0"
    ' Both buttons are hidden in the designer and only shown here.
    buttSelectAll.Visible = True
    buttOk.Visible = True

    'run refresh routine
    RefreshList()

    ' An empty list has max -1 and shows 0.
    lblLabelCount.Text = Str(gl_lMasterFileMax + 1)

    ' gl_lMasterFileMax is the last index, so the label count is one more, e.g. max 9 gives 10.
    ' The button offers Deselect All only when every label is checked.
    If objLabelListEvents.lCountCheckedItems() = gl_lMasterFileMax + 1 Then
      buttSelectAll.Text = "Deselect All"
    Else
      buttSelectAll.Text = "Select All"
    End If


  End Sub

  Private Sub RefreshList()
    Dim objDataGridAdjuster As Adjust_DataGrid
    Dim al_lCtr As Long = 0
    Dim ll_ColumnCode As Long
    Dim ll_lRowCount As Long = 0
    Dim ll_lRowCounter As Long = 0
    Dim objLabelListEvents As New LabelListEventsManager

    'disconnect datagrid from table
    SelectedLabelsGrid.DataSource = Nothing

    ' The table object itself is reused, and only its columns are rebuilt. Clearing
    ' gl_bObjLabelListTableInitialised is what triggers a rebuild.
    If gl_bObjLabelListTableInitialised = False Then

      'create datatable only if it does not exist already. it is much easier to just clear and trash an old table and create a new one above with the same name, but that screws up events.
      objLabelListTable.Clear()
      objLabelListTable.Columns.Clear()

      gl_bObjLabelListTableInitialised = True

      'first add primary key column
      objLabelListColumn = New System.Data.DataColumn
      ' These column names are also used as keys when rows are filled and updated, so a rename
      ' must change every use.
      objLabelListColumn.DataType = System.Type.GetType("System.String")
      objLabelListColumn.ColumnName = "No. "
      objLabelListColumn.MaxLength = 10
      objLabelListTable.Columns.Add(objLabelListColumn)

      'Description column
      objLabelListColumn = New System.Data.DataColumn
      objLabelListColumn.DataType = System.Type.GetType("System.String")
      objLabelListColumn.ColumnName = "Description"
      objLabelListColumn.MaxLength = 35
      objLabelListTable.Columns.Add(objLabelListColumn)
      'Qty column
      objLabelListColumn = New System.Data.DataColumn
      objLabelListColumn.DataType = System.Type.GetType("System.String")
      objLabelListColumn.ColumnName = "Qty"
      objLabelListColumn.MaxLength = 3
      objLabelListTable.Columns.Add(objLabelListColumn)
      'Select column
      objLabelListColumn = New System.Data.DataColumn
      objLabelListColumn.DataType = System.Type.GetType("System.String")
      objLabelListColumn.ColumnName = "Select"
      objLabelListColumn.MaxLength = 1
      objLabelListTable.Columns.Add(objLabelListColumn)

    Else
      ' The rows of an earlier list go, so that each label is listed once.
      objLabelListTable.Clear()
    End If

    ' Detached while rows are added, so the grid does not react to each new row.
    SelectedLabelsGrid.DataSource = Nothing

    LoadProgressBar.Value = 0

    'add items and descriptions to datatable longs and columns in order selected  
    For al_lCtr = 0 To gl_lMasterFileMax

      ' Keeps the form and progress bar painting during long loads. Other events can also run
      ' mid-load.
      Application.DoEvents()
      objLabelListRow = objLabelListTable.NewRow()

      ' Array row 0 holds the description, 8 the quantity and 7 the select flag. Row 7 is also
      ' what UpdateSelectedCount counts.
      objLabelListRow("No. ") = Str(al_lCtr + 1)
      objLabelListRow("Description") = gl_sMasterFileArray(0, al_lCtr)
      objLabelListRow("Qty") = gl_sMasterFileArray(8, al_lCtr)
      objLabelListRow("Select") = gl_sMasterFileArray(7, al_lCtr)

      objLabelListTable.Rows.Add(objLabelListRow)

      If gl_lMasterFileMax > 0 Then
        ' Progress is the row index over the last index, e.g. max 4 and row 2 gives 50. A single
        ' row (max 0) would divide 0 by 0, so it gets 100 directly.
        LoadProgressBar.Value = CInt((al_lCtr / gl_lMasterFileMax) * 100)
      Else
        LoadProgressBar.Value = 100
      End If

    Next al_lCtr

    Me.Focus()

    'add datatable and its styles view, and tools
    SelectedLabelsGrid.DataSource = objLabelListTable
    objDataGridAdjuster = New Adjust_DataGrid
    Call Adjust_DataGrid.ColWidthNegotiate(SelectedLabelsGrid, gl_lMasterFileMax, 300)

  End Sub

  Private Sub SelectedLabelsGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedLabelsGrid.MouseUp

    Dim objLabelListEvents As New LabelListEventsManager
    Dim ll_Ctr As Long = 0
    Dim ll_iStart As Long = 0
    Dim ll_lEnd As Long = 0

    ll_Ctr = 0                    'overall counter variable used for all:
    ll_iStart = 0               'points to starting point for loop
    ll_lEnd = 0               'until selects
    'find out which column is clicked on

    If e.X <= 36 Then
      gl_bIgnoreColClick = True
    Else
      gl_bIgnoreColClick = False
    End If

    ' A click in the top 40 pixels shows the tip and forces a full rebuild. Resetting the flag
    ' makes RefreshList recreate the columns.
    If e.Y < 40 And Not bBigSelectOccurred(SelectedLabelsGrid) Then
      MsgBox("Right click on this Merge List to get a drop down menu. Click on the column titled 'Select' to chekc & uncheck label items.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Merge List Tip")
      objLabelListTable.Columns.Clear()
      gl_bObjLabelListTableInitialised = False
      RefreshList()
      Exit Sub
    End If

    ' Kept so later actions can reselect the same row.
    gl_lPassRefRow = SelectedLabelsGrid.CurrentRowIndex      'store current row index in global variable for use in sub UndoActions to reselect same row.
    gl_iPassRefCol = SelectedLabelsGrid.CurrentCell.ColumnNumber()

    SelectedLabelsGrid.CurrentRowIndex = gl_lPassRefRow     'retore currendt row index. This will eventually be passed to MasterFile through MergeMasterFile
    SelectedLabelsGrid.Select(gl_lPassRefRow)

    Try

      pb_bMouseIsDown = False

      Application.DoEvents()

      ' A multi-row drag selection ends here without notifying the event manager.
      If bBigSelectOccurred(SelectedLabelsGrid) Then Exit Sub

      'start removing end of list from selection until last selected item found
      If pb_bPageDownSelectOccurred Then

        'get array starting point
        With SelectedLabelsGrid

          ' ll_iStart stays 0 when no row is selected.
          For ll_Ctr = 0 To gl_lMasterFileMax

            If .IsSelected(ll_Ctr) Then
              ll_iStart = ll_Ctr
              Exit For
            End If

          Next ll_Ctr

          'get array end point
          'don't need to cycle through all loop 
          For ll_Ctr = ll_iStart To gl_lMasterFileMax

            If .IsSelected(ll_Ctr) Then
              ll_lEnd = ll_Ctr
            End If

          Next ll_Ctr

          'unselect items after last selected item
          If ll_lEnd < gl_lMasterFileMax And ll_lEnd >= 0 Then
            For ll_Ctr = ll_lEnd + 1 To gl_lMasterFileMax
              If .IsSelected(ll_Ctr) Then .UnSelect(ll_Ctr)
            Next ll_Ctr
          End If

          .CurrentRowIndex = ll_lEnd

        End With

      End If
      ' Always cleared, so the trim above runs at most once per drag.
      pb_bPageDownSelectOccurred = False

      objLabelListEvents.ListEventsManager(gl_hMainFormHandle, EV_PREVIEW_SELECT)

      ' Column 3 is the Select column (No., Description, Qty, Select), the only column whose click
      ' can change the checked count.
      If gl_iPassRefCol = 3 Then
        UpdateSelectedCount()
      End If

      Me.Focus()

    Catch ex As Exception
      ' After a failure, waits and then rebuilds the grid from the array.
      WaitEvent(2000)

      RefreshList()
    End Try


  End Sub

  Private Sub SelectedLabelsGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedLabelsGrid.MouseDown

    Try

      'set flags to indicate mouse button is down. We pick up this flag when mouse moves beyond bounds of list
      'and generates an artificial scroll-down/up to "explore" rest of list beyond visible area.
      pb_bMouseIsDown = True
      ' Resets the scroll state so each new press starts without a pending scroll direction.
      pb_bDoScroll = False
      pb_iLastScrollAction = 0

    Catch ex As Exception

    End Try

  End Sub

  Private Sub SelectedLabelsGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SelectedLabelsGrid.KeyPress
    Try

    Catch ex As Exception

    End Try
  End Sub

  Private Sub SelectedLabelsGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelectedLabelsGrid.MouseMove

    Try

      'check if mouse is down
      If pb_bMouseIsDown Then

        'whilst selecting section of list, mouse goes form round trip from FirstSelectedRegion
        'back to sue explain! and down to LastSelectedRegione. Flag pb_iLastScrollAction records
        'last action in that chain.

        'check if last action was a scrollup or down action
        If pb_iLastScrollAction = 1 Then
          'grow selection up to first selected region
          SelectFirstSelectedRegion()

        ElseIf pb_iLastScrollAction = 2 Then
          'grow selection down to last selected region
          SelectLastSelectedRegion()

        End If

        'kludge to prevent event error in VB Studio argh - doesn't crash exe OK but ideally would like to fix this.
        If gl_lMasterFileMax >= 0 Then
          ' Drag scrolling only starts once a selection of more than one row exists. A single
          ' clicked row never scrolls.
          If Not bBigSelectOccurred(SelectedLabelsGrid) Then
            Exit Sub
          End If
        Else
          Exit Sub
        End If

        'check if mouse is dragged below bounds of lower visible area
        If e.Y > SelectedLabelsGrid.Height - 10 And pb_bMouseIsDown Then
          'do scroll, selecting next unselected item down in list
          If pb_bDoScroll = False Then DoScrollDown()
          ' While a scroll loop runs, pb_bDoScroll is True, so the nested MouseMove events raised
          ' by its DoEvents calls do not start a second loop.
          Exit Sub
        End If

        pb_bPageDownSelectOccurred = True
        ' Moving back inside the grid clears pb_bDoScroll, and that ends any DoScrollDown or
        ' DoScrollUp loop still running further up the call stack through DoEvents.
        pb_bDoScroll = False

        'check if mouse is dragged above upper region
        If e.Y <= 40 And pb_bMouseIsDown Then
          'do scroll, selecting next unselected item up in list
          If pb_bDoScroll = False Then DoScrollUp()
          Exit Sub
        End If

        pb_bPageDownSelectOccurred = True
        pb_bDoScroll = False
      End If

    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' True when the row directly above or below the current row is also selected, meaning a drag has
  ''' selected more than one row. Any exception counts as False.
  ''' </summary>
  Function bBigSelectOccurred(ByVal GridList As DataGrid) As Boolean
    Dim ll_Ctr As Long = 0
    Dim ll_rowno As Long = 0

    Try
      ll_rowno = GridList.CurrentRowIndex

      If ll_rowno > 0 And ll_rowno <= gl_lMasterFileMax Then
        If GridList.IsSelected(ll_rowno - 1) Then
          Return True
        End If
      End If

      If ll_rowno + 1 <= gl_lMasterFileMax And ll_rowno + 1 > 0 Then
        If GridList.IsSelected(ll_rowno + 1) Then
          Return True
        End If
      End If
    Catch ex As Exception
      Return False
    End Try

    Return False
  End Function

  Private Sub DoScrollDown()

    Dim ll_Ctr As Long = 0
    Dim ll_rowno As Long = 0
    ' Read before SelectLastSelectedRegion moves the current row, so the loop grows from the row
    ' that was current when the drag left the grid.
    ll_rowno = SelectedLabelsGrid.CurrentRowIndex

    Try

      If gl_lMasterFileMax < 0 Then Exit Sub

      'select from last selected region down until mouse button is released
      'mouse must be within datagrid dimensions, or main form will thro an exception, grr!!!!!!!
      SelectLastSelectedRegion()
      pb_bDoScroll = True

      'loop while flags are set that set up a scrolldown action
      While pb_bDoScroll And pb_bMouseIsDown

        ' Past the last row the loop keeps spinning without selecting anything until the button is
        ' released or the mouse comes back inside.
        If ll_rowno >= 0 And ll_rowno <= gl_lMasterFileMax Then
          SelectedLabelsGrid.Select(ll_rowno)
          SelectedLabelsGrid.CurrentRowIndex = ll_rowno
          SelectedLabelsGrid.Refresh()
          ll_rowno = ll_rowno + 1
        End If

        Application.DoEvents()
      End While

      ' MouseMove reads this to regrow the selection down to the last selected row before handling
      ' further movement.
      pb_iLastScrollAction = 2

    Catch ex As Exception

    End Try

  End Sub

  Private Sub DoScrollUp()

    Dim ll_Ctr As Long = 0
    Dim ll_rowno As Long = 0

    ll_rowno = SelectedLabelsGrid.CurrentRowIndex

    Try

      If gl_lMasterFileMax < 0 Then Exit Sub

      'select from first selected region up until mouse button is released
      'mouse must be within datagrid dimensions, or main form will thro an exception, grr!!!!!!!
      SelectFirstSelectedRegion()
      pb_bDoScroll = True

      'loop while flags are set that set up a scrollup action
      While pb_bDoScroll And pb_bMouseIsDown

        If ll_rowno >= 0 And ll_rowno <= gl_lMasterFileMax Then
          SelectedLabelsGrid.Select(ll_rowno)
          SelectedLabelsGrid.CurrentRowIndex = ll_rowno
          SelectedLabelsGrid.Refresh()
          ll_rowno = ll_rowno - 1
        End If

        Application.DoEvents()
      End While

      'set flag indicating last action during selection was a scrollup
      pb_iLastScrollAction = 1

    Catch ex As Exception

    End Try

  End Sub

  Function SelectLastSelectedRegion() As Boolean

    Dim ll_Ctr As Long = 0
    Dim ll_lFinish As Long = 0

    Try

      With SelectedLabelsGrid
        If gl_lMasterFileMax >= 0 Then

          'find last selected item
          For ll_Ctr = 0 To gl_lMasterFileMax

            If .IsSelected(ll_Ctr) Then
              ll_lFinish = ll_Ctr
            End If

          Next ll_Ctr

        End If

        'scroll to last selected item if it is in the list
        If ll_lFinish > 0 And ll_lFinish <= gl_lMasterFileMax Then
          .Select(ll_lFinish)
          .CurrentRowIndex = ll_lFinish
        End If
      End With

    Catch ex As Exception

    End Try

  End Function


  Function SelectFirstSelectedRegion() As Boolean

    Dim ll_Ctr As Long = 0
    Dim ll_lStart As Long = 0

    Try

      With SelectedLabelsGrid
        If gl_lMasterFileMax >= 0 Then

          'find first selected item
          For ll_Ctr = 0 To gl_lMasterFileMax

            If .IsSelected(ll_Ctr) Then
              ll_lStart = ll_Ctr
              Exit For
            End If

          Next ll_Ctr

        End If

        'scroll to first selected item if it is in the list
        If ll_lStart > 0 And ll_lStart <= gl_lMasterFileMax Then
          .Select(ll_lStart)
          .CurrentRowIndex = ll_lStart
        End If
      End With

    Catch ex As Exception

    End Try

  End Function

  Private Sub buttSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttSelectAll.Click
    'handle all selections collectively

    Dim al_lCtr As Long = 0


    'disconnect datagrid from table
    SelectedLabelsGrid.DataSource = Nothing

    LoadProgressBar.Value = 0

    'update the select column of every row
    For al_lCtr = 0 To gl_lMasterFileMax

      Application.DoEvents()

      ' Table rows are added in array order, so row index and array index stay matched. Anything
      ' that reorders the table breaks this.
      objLabelListRow = objLabelListTable.Rows(al_lCtr)

      ' The caption holds the state: "Deselect All" means every row is currently checked, so all
      ' rows get LABEL_X. The caption is flipped only after the loop.
      If buttSelectAll.Text = "Deselect All" Then
        gl_sMasterFileArray(7, al_lCtr) = LABEL_X
      Else
        gl_sMasterFileArray(7, al_lCtr) = LABEL_CHECKED
      End If

      objLabelListRow("Select") = gl_sMasterFileArray(7, al_lCtr)

      If gl_lMasterFileMax > 0 Then
        LoadProgressBar.Value = CInt((al_lCtr / gl_lMasterFileMax) * 100)
      Else
        LoadProgressBar.Value = 100
      End If

    Next al_lCtr

    'add datatable and its styles view, and tools
    SelectedLabelsGrid.DataSource = objLabelListTable

    If buttSelectAll.Text = "Select All" Then
      buttSelectAll.Text = "Deselect All"
    Else
      buttSelectAll.Text = "Select All"
    End If

    UpdateSelectedCount()

  End Sub

  Private Sub buttOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOk.Click
    Me.Close()
  End Sub

  Private Sub buttCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttCancel.Click
    ' Set before closing so the caller can tell Cancel from OK. OK only closes.
    gl_bQuitMerge = True
    Me.Close()
  End Sub

  Private Sub UpdateSelectedCount()
    'updates label list selected count display
    Dim objLabelListEvents As New LabelListEventsManager
    Dim ll_Ctr As Long = 0

    'count checked items
    Dim ll_lCount As Long = 0
    ' Counts from the array, not the grid, so it is correct even while the grid is detached.
    For ll_Ctr = 0 To gl_lMasterFileMax
      If gl_sMasterFileArray(7, ll_Ctr) = LABEL_CHECKED Then ll_lCount = ll_lCount + 1
    Next ll_Ctr

    'tell user how many items are selected
    lblNumberSelected.Text = Str(ll_lCount)

  End Sub

  Private Sub frmMergeContextSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmMergeContextSort.Click
    Dim objLabelQuicksort As QuickSort = New QuickSort

    ' Sorts the array in place across the full range, then rebuilds the rows from the new order.
    objLabelQuicksort.Sort(gl_sMasterFileArray, 0, gl_lMasterFileMax)

    RefreshList()

  End Sub

  Private Sub MergeContextMenuSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeContextMenuSelect.Click
    'Used here to alter gl_sMasterFileArray to set specific label tags in order to select them for a merge procedure in LabelListEvents2
    Dim objLabelListEvents As New LabelListEventsManager
    Dim al_lCtr As Long = 0


    objLabelListEvents.bInvokeUndoActions()

    For al_lCtr = 0 To gl_lMasterFileMax
      ' Highlighted rows, not the Select column, decide which labels change. Both the array and
      ' the table row are updated, so no rebuild is needed.
      If SelectedLabelsGrid.IsSelected(al_lCtr) Then
        gl_sMasterFileArray(7, al_lCtr) = LABEL_CHECKED
        objLabelListRow = objLabelListTable.Rows(al_lCtr)
        objLabelListRow("Select") = gl_sMasterFileArray(7, al_lCtr)
      End If
    Next al_lCtr

    UpdateSelectedCount()

  End Sub

  Private Sub MergeContextMenuDeselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeContextMenuDeselect.Click
    'Used here to alter gl_sMasterFileArray to set specific label tags in order not to select them for a merge procedure in LabelListEvents2
    Dim objLabelListEvents As New LabelListEventsManager
    Dim al_lCtr As Long = 0

    objLabelListEvents.bInvokeUndoActions()

    For al_lCtr = 0 To gl_lMasterFileMax
      If SelectedLabelsGrid.IsSelected(al_lCtr) Then
        gl_sMasterFileArray(7, al_lCtr) = LABEL_X
        objLabelListRow = objLabelListTable.Rows(al_lCtr)
        objLabelListRow("Select") = gl_sMasterFileArray(7, al_lCtr)
      End If
    Next al_lCtr

    UpdateSelectedCount()

  End Sub

End Class
