Imports System.IO
Imports System.Reflection

''' <summary>
''' The label-list jobs of the main window, each driven from its menu item, button, context-menu
''' item or grid click. After an Add the list ends in a blank placeholder row (gl_bNullRowAdded,
''' one past gl_lMasterFileMax) that clears the details when clicked; Rows() leaves it out.
''' </summary>
<TestFixture>
Public Class LabelListJobsTests
    Inherits MainWindowTest

    ''' <summary>
    ''' A new answerer is made before each test and disposed after it, so answers queued by one test
    ''' never answer another test's dialogs.
    ''' </summary>
    Private d As DialogAnswerer

    <SetUp>
    Public Sub StartAnswering()
        d = New DialogAnswerer()
    End Sub

    <TearDown>
    Public Sub StopAnswering()
        d.Dispose()
    End Sub

    ''' <summary>The real rows of the list grid (no placeholder), "description|qty|type|print".</summary>
    Private Function Rows() As List(Of String)
        ' Take(gl_lMasterFileMax + 1) drops the placeholder row. An unmarked label's Print column
        ' reads " ".
        Return frmMain.objListTable.Rows.Cast(Of DataRow)().Take(CInt(gl_lMasterFileMax) + 1).Select(Function(r) String.Join("|", CStr(r("Description")), CStr(r("Qty")), CStr(r("Label Type")), CStr(r("Print")))).ToList()
    End Function

    ''' <summary>A left click on a cell of the list grid, as the grid and its MouseDown/MouseUp handlers see it.</summary>
    Private Sub ClickCell(ByVal iRow As Integer, ByVal iCol As Integer)
        Dim grid As DataGrid = frmMain.SelectedLabelsGrid
        Dim r As Rectangle = grid.GetCellBounds(iRow, iCol)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each sName As String In {"OnMouseDown", "OnMouseUp"}
            ' The handlers are not public, so they are invoked through reflection at the cell's
            ' centre, letting the grid's own hit testing choose the cell.
            GetType(DataGrid).GetMethod(sName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {args})
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Selects exactly these grid rows, as a drag down the row headers leaves them.</summary>
    Private Sub SelectRows(ByVal ParamArray iRows() As Integer)
        ' Every table row, the placeholder included, is unselected first, so only the rows given
        ' stay selected.
        For i As Integer = 0 To frmMain.objListTable.Rows.Count - 1
            frmMain.SelectedLabelsGrid.UnSelect(i)
        Next
        For Each i As Integer In iRows
            frmMain.SelectedLabelsGrid.Select(i)
        Next
    End Sub

    ''' <summary>What the screen shows of a grid cell, as its pixels.</summary>
    Private Function CellOnScreen(ByVal iRow As Integer, ByVal iCol As Integer) As String
        ' Three rounds of pumping messages and pausing 100 ms let pending repaints reach the
        ' screen before the capture.
        For i As Integer = 1 To 3
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Next
        ' The cell bounds are relative to the grid, and CopyFromScreen needs screen coordinates.
        Dim r As Rectangle = frmMain.SelectedLabelsGrid.RectangleToScreen(frmMain.SelectedLabelsGrid.GetCellBounds(iRow, iCol))
        Using b As New Bitmap(r.Width, r.Height)
            Using g As Graphics = Graphics.FromImage(b)
                g.CopyFromScreen(r.Location, Point.Empty, r.Size)
            End Using
            Using m As New MemoryStream()
                b.Save(m, Imaging.ImageFormat.Bmp)
                ' The bitmap bytes become a string, so any changed pixel gives a different value
                ' to compare.
                Return Convert.ToBase64String(m.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Makes a change and tells, for each of these rows, whether the screen shows its column iCol
    ''' anew. The window keeps clear of the dialogs, whose closing would repaint what they covered.
    ''' </summary>
    Private Function ShownAnew(ByVal change As Action, ByVal iCol As Integer, ByVal ParamArray iRows() As Integer) As Boolean()
        ' Fixes the window at the screen's top-left corner before the first capture.
        frmMain.Location = Point.Empty
        Dim before As List(Of String) = iRows.Select(Function(i) CellOnScreen(i, iCol)).ToList()
        change()
        ' The indexed Select pairs each row with the capture taken of it before the change.
        Return iRows.Select(Function(i, n) CellOnScreen(i, iCol) <> before(n)).ToArray()
    End Function

    Private Sub AddThree()
        NewList()
        AddLabel("Cherry Jam", "3.10", 1, "5000000000017")
        AddLabel("Apple Juice", "1.25", 2, "5000000000024")
        AddLabel("Banana", "0.99", 3)
    End Sub

    <Test>
    Public Sub FileNewOpensAnEmptyListWithTheFileMenusOn()
        ' Before File > New, Edit and Save are both disabled.
        Assert.That(frmMain.mnuEdit.Enabled Or frmMain.mnuFileSave.Enabled, [Is].False)
        NewList()
        With frmMain
            Assert.That(New Boolean() {.mnuEdit.Enabled, .mnuOptions.Enabled, .mnuFileSave.Enabled, .mnuFileSaveAs.Enabled, .mnuFileMerge.Enabled, .mnuFileClose.Enabled, .mnuFilePrint.Enabled}, Has.All.True)
            Assert.That(gl_bFileOpen And gl_bListEmpty And Not .IdlePanel.Visible, [Is].True)
            ' An empty new list has no rows at all, not even the placeholder.
            Assert.That(.objListTable.Rows.Count, [Is].EqualTo(0))
        End With
    End Sub

    <Test>
    Public Sub AddAppendsNumberedRowsThenAPlaceholderAndTheTotalsFollow()
        NewList()
        frmMain.txtProductName.Text = "Apple Juice"
        ' The summary label follows the name box as it is typed.
        Assert.That(frmMain.lblSummaryProductName.Text, [Is].EqualTo("Apple Juice"))
        AddLabel("Apple Juice", "1.25", 1, "5000000000017")
        AddLabel("Brown Bread", "2", 4, "", "3")
        ' Quantity defaults to 1 unless one is given. Type 1 shows as "0 X-Large" and type 4 as "3
        ' Small".
        Assert.That(Rows(), [Is].EqualTo({"Apple Juice|1|0 X-Large| ", "Brown Bread|3|3 Small| "}))
        ' The numbering runs on into the placeholder, which is the third row.
        Assert.That(frmMain.objListTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("No. "))), [Is].EqualTo({" 1", " 2", " 3"}))
        Assert.That(gl_bNullRowAdded And CStr(frmMain.objListTable.Rows(2)("Description")) = " ", [Is].True)
        ' A price typed as "2" is stored with two decimals, as "2.00".
        Assert.That(gl_sMasterFileArray(1, 1), [Is].EqualTo("2.00"))
        ' 2 labels in the list, 0 marked for printing.
        Assert.That(frmMain.lblLabelTotal.Text.Trim() & "/" & frmMain.lblSelectedTotal.Text.Trim(), [Is].EqualTo("2/0"))
        ' the details are cleared for the next label
        Assert.That(frmMain.txtProductName.Text & frmMain.lblSummaryProductName.Text, [Is].Empty)
        Assert.That(gl_bChangesMade, [Is].True)
    End Sub

    <Test>
    Public Sub AddRefusesEachDetailTheCodeChecksInItsOrder()
        NewList()
        ' a refused field keeps the focus, and leaving it checks it again: OK to every message
        For i As Integer = 1 To 14
            d.Press("OK")
        Next
        AddLabel("", "12.5", 1)                          ' the name comes first
        AddLabel("Tea", "12.5", 1)                       ' then two decimals
        AddLabel("Tea", "1000", 1)                       ' 999.99 at most
        frmMain.txtRSPrice.Text = "5.5"
        AddLabel("Tea", "1.00", 1)                       ' the RS price likewise
        frmMain.txtRSPrice.Text = ""
        frmMain.txtVAT.Text = "100"
        AddLabel("Tea", "1.00", 1)                       ' VAT 99.99 at most
        frmMain.txtVAT.Text = ""
        frmMain.txtPromoStart.Text = "1/6/04"            ' refused while typing and on Add
        AddLabel("Tea", "1.00", 1)
        frmMain.txtPromoStart.Text = ""
        AddLabel("Tea", "1.00", 0)                       ' a label type
        frmMain.txtQuantityToPrint.Text = "150"          ' quantity 1-99, cleared while typing
        ' An out-of-range quantity is cleared as it is typed, without waiting for Add.
        Assert.That(frmMain.txtQuantityToPrint.Text, [Is].Empty)
        ' Every refused attempt left the list empty.
        Assert.That(gl_lMasterFileMax, [Is].EqualTo(-1))
        Assert.That(d.Messages, [Is].EqualTo({"You Must Enter Product Name!", "Invalid WS Price Entry! Price Must Have 2 Decimal Places!", "WS Price Too Large, Must Be 999.99 or Less!", "Invalid RS Price Entry! Price Must Have 2 Decimal Places!", "VAT Too Large, Must Be 99.99 or Less!", "Promo Start must be numeric, like this : 150604", "You must select a Label Type before Adding!", "Whole numbers between 1 and 99 are only accepted for quantity values!"}))
        frmMain.txtRSPrice.Text = " 3.00"
        frmMain.txtVAT.Text = " 17.50"
        AddLabel("Tea", " 12", 1)                        ' leading spaces are passed over
        Assert.That(gl_lMasterFileMax, [Is].EqualTo(0))
        ' " 12" is stored as "12.00". Field 12 holds the RS price and field 3 the VAT.
        Assert.That(gl_sMasterFileArray(1, 0) & "|" & gl_sMasterFileArray(12, 0) & "|" & gl_sMasterFileArray(3, 0), [Is].EqualTo("12.00|3.00|17.50"))
    End Sub

    <Test>
    Public Sub AddOfAListedDescriptionOrBarcodeAsksFirst()
        NewList()
        AddLabel("Tea", "1.00", 1, "5000000000017")
        ' Answers are queued in order for the prompts these adds raise. The asserts show two
        ' prompts, the second about the barcode, and only two Tea labels added.
        d.Press("No").Press("Yes").Press("No")
        AddLabel("Tea", "1.00", 1)
        AddLabel("Tea", "1.00", 1)
        AddLabel("Coffee", "1.00", 1, "5000000000017")
        Assert.That(d.Messages.Count, [Is].EqualTo(2))
        StringAssert.StartsWith("A product with this barcode", d.Messages(1))
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(0)), [Is].EqualTo({"Tea", "Tea"}))
    End Sub

    <Test>
    Public Sub ClickingARowLoadsItThenUpdateWritesItBackAndCancelClears()
        AddThree()
        ClickCell(1, 1)
        With frmMain
            ' The type combo index equals the type number given to AddLabel, here 2.
            Assert.That(.txtProductName.Text & "|" & .txtPrice.Text & "|" & .txtBarcode.Text & "|" & .ComboType.SelectedIndex, [Is].EqualTo("Apple Juice|1.25|5000000000024|2"))
            Assert.That(.butt_Change.Enabled, [Is].True)
            .txtProductName.Text = "Apple Juice 1L"
            .txtQuantityToPrint.Text = "4"
            .butt_Change.PerformClick()
            Application.DoEvents()
            Assert.That(Rows()(1), [Is].EqualTo("Apple Juice 1L|4|1 Large| "))
            ' The label count stays at 3, so Update rewrote row 1 in place instead of adding a
            ' row.
            Assert.That(gl_lMasterFileMax, [Is].EqualTo(2))
            ClickCell(0, 1)
            Assert.That(.txtProductName.Text, [Is].EqualTo("Cherry Jam"))
            .butt_Cancel.PerformClick()
            ' Cancel clears the details and the summary, and disables Update.
            Assert.That(.txtProductName.Text & .txtPrice.Text & .lblSummaryProductName.Text, [Is].Empty)
            Assert.That(.butt_Change.Enabled, [Is].False)
        End With
    End Sub

    <Test>
    Public Sub DeleteRemovesTheSelectedRowsRenumbersClearsTheDetailsAndCloseAsksToSave()
        AddThree()
        AddLabel("Dates", "2.00", 1)
        AddLabel("Eggs", "2.10", 1)
        ClickCell(1, 1)
        ' Clearing the flag by hand shows that the delete below sets it again.
        gl_bChangesMade = False ' as after a save
        ' Rows 1 and 3 are Apple Juice and Dates.
        SelectRows(1, 3)
        frmMain.butt_Delete.PerformClick()
        Application.DoEvents()
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(0)), [Is].EqualTo({"Cherry Jam", "Banana", "Eggs"}))
        Assert.That(frmMain.objListTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("No. "))), [Is].EqualTo({" 1", " 2", " 3"}))
        ' The array is compacted, so Eggs moves up to index 2.
        Assert.That(gl_sMasterFileArray(0, 2) & "|" & frmMain.lblLabelTotal.Text.Trim(), [Is].EqualTo("Eggs|3"))
        ' Deleting clears the loaded details and disables Update.
        Assert.That(frmMain.txtProductName.Text & "|" & frmMain.butt_Change.Enabled & "|" & gl_bChangesMade, [Is].EqualTo("|False|True"))
        ' the last row, then a click in the list
        SelectRows(2)
        frmMain.mnucontextLabelListDelete.PerformClick()
        ClickCell(0, 1)
        ' Clicking after deleting the last row still loads the right label.
        Assert.That(frmMain.txtProductName.Text & "|" & gl_lMasterFileMax, [Is].EqualTo("Cherry Jam|1"))
        SelectRows(0, 1)
        frmMain.mnuEditDelete.PerformClick()
        ' Deleting every label leaves no rows, not even the placeholder, and disables Delete.
        Assert.That(gl_lMasterFileMax & "|" & frmMain.objListTable.Rows.Count & "|" & frmMain.butt_Delete.Enabled, [Is].EqualTo("-1|0|False"))
        d.Press("Cancel")
        ' The deletes count as unsaved changes, so Close asks to save; Cancel keeps the list open.
        frmMain.mnuFileClose.PerformClick()
        Assert.That(d.Messages, [Is].EqualTo({"Do you want to save changes made?"}))
    End Sub

    <Test>
    Public Sub PrintColumnClickTogglesTheMarkAndTheSelectedTotalFollows()
        AddThree()
        ' Print Labels stays disabled while no label is marked.
        Assert.That(frmMain.butt_PrintLabels.Enabled, [Is].False)
        ' Column 4 is the Print column.
        ClickCell(1, 4)
        Assert.That(Rows()(1), [Is].EqualTo("Apple Juice|1|1 Large|" & LABEL_CHECKED))
        ' Once any label is marked, the Select All item's text flips to "Deselect".
        Assert.That(frmMain.lblSelectedTotal.Text.Trim() & "|" & frmMain.butt_PrintLabels.Enabled & "|" & frmMain.mnuEditSelectAll.Text, [Is].EqualTo("1|True|Deselect All Labels For Printing"))
        ClickCell(1, 4)
        ' A second click unmarks the label, leaving " " in field 7.
        Assert.That(gl_sMasterFileArray(7, 1) & "|" & frmMain.lblSelectedTotal.Text.Trim() & "|" & frmMain.butt_PrintLabels.Enabled, [Is].EqualTo(" |0|False"))
    End Sub

    <Test>
    Public Sub SelectAllAndTheContextMenuMarkAndUnmark()
        AddThree()
        frmMain.mnuEditSelectAll.PerformClick()
        Assert.That(Enumerable.Range(0, 3).All(Function(i) gl_sMasterFileArray(7, i) = LABEL_CHECKED) And frmMain.lblSelectedTotal.Text.Trim() = "3", [Is].True)
        ' With every label marked, the context item clears all the marks and its text flips back.
        frmMain.contextChangeAllSelect.PerformClick()
        Assert.That(frmMain.lblSelectedTotal.Text.Trim() & "|" & frmMain.butt_PrintLabels.Enabled & "|" & frmMain.contextChangeAllSelect.Text, [Is].EqualTo("0|False|Select All Labels For Printing"))
        SelectRows(0, 2)
        ' ShownAnew checks that the screen repainted the Print cells of rows 0 and 2, not only
        ' that the data changed.
        Assert.That(ShownAnew(AddressOf frmMain.mnucontextLabelListSelect_Select.PerformClick, 4, 0, 2), Has.All.True)
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(3)), [Is].EqualTo({CStr(LABEL_CHECKED), " ", CStr(LABEL_CHECKED)}))
        Assert.That(frmMain.lblSelectedTotal.Text.Trim(), [Is].EqualTo("2"))
        SelectRows(2)
        frmMain.mnucontextLabelListSelect_Deselect.PerformClick()
        ' Deselecting row 2 leaves only row 0 marked.
        Assert.That(frmMain.lblSelectedTotal.Text.Trim() & "|" & gl_sMasterFileArray(7, 2), [Is].EqualTo("1| "))
    End Sub

    <Test>
    Public Sub FindSelectsEachMatchInTurnAndRefusesAnEmptySearch()
        AddThree()
        AddLabel("Apple Pie", "2.00", 1)
        Dim found As New List(Of String)
        Dim bFinding As Boolean = False
        ' the search waits inside the OK handler for FIND NEXT, so it is started after this answer
        d.OnForm(Of frmFindLabel)(Sub(f) f.BeginInvoke(New Action(Sub() f.buttOKSearch.PerformClick()))).Press("OK")
        d.OnForm(Of frmFindLabel)(Sub(f)
                                      f.txtSearchText.Text = "APPLE"
                                      f.BeginInvoke(New Action(Sub() f.buttOKSearch.PerformClick()))
                                  End Sub)
        ' The predicate waits until Find Next is enabled and the loaded name differs from the last
        ' one recorded, so each entry captures a new match. "APPLE" finds both Apple labels
        ' regardless of case.
        For i As Integer = 1 To 2
            d.OnForm(Of frmFindLabel)(Sub(f)
                                          found.Add(frmMain.SelectedLabelsGrid.CurrentRowIndex & ":" & frmMain.txtProductName.Text)
                                          f.buttFindNext.PerformClick()
                                      End Sub, Function(f) f.buttFindNext.Enabled AndAlso (found.Count = 0 OrElse Not found.Last().EndsWith(frmMain.txtProductName.Text)))
        Next
        ' Dismisses "No More Matches Found!" after the last Apple match.
        d.Press("OK")
        d.OnForm(Of frmFindLabel)(Sub(f)
                                      f.txtSearchText.Text = ""
                                      ' A search by barcode alone finds Apple Juice at row 1.
                                      f.txtSearchBarcode.Text = "5000000000024"
                                      f.BeginInvoke(New Action(Sub() f.buttOKSearch.PerformClick()))
                                  End Sub)
        d.OnForm(Of frmFindLabel)(Sub(f)
                                      found.Add(frmMain.SelectedLabelsGrid.CurrentRowIndex & ":" & frmMain.txtProductName.Text)
                                      f.buttCancelSearch.PerformClick()
                                  End Sub, Function(f) f.buttFindNext.Enabled)
        ' One press of the Find button drives every step queued above.
        frmMain.butt_FindLabel.PerformClick()
        Assert.That(found, [Is].EqualTo({"1:Apple Juice", "3:Apple Pie", "1:Apple Juice"}))
        Assert.That(d.Messages, [Is].EqualTo({"You Must Supply one or more of the following : Description or Barcode!", "No More Matches Found!"}))
        Assert.That(d.Pending, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub UndoRestoresTheListBeforeTheLastChange()
        AddThree()
        SelectRows(0, 1)
        frmMain.mnuEditDelete.PerformClick()
        Assert.That(frmMain.mnuEditUndo.Enabled, [Is].True)
        ' A single undo restores both deleted labels.
        frmMain.mnuEditUndo.PerformClick()
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(0)), [Is].EqualTo({"Cherry Jam", "Apple Juice", "Banana"}))
        ' Undo is disabled again after use, in both menus.
        Assert.That(frmMain.mnuEditUndo.Enabled Or frmMain.mnucontextLabelListUndo.Enabled, [Is].False)
        AddLabel("Dates", "2.00", 1)
        frmMain.mnucontextLabelListUndo.PerformClick()
        ' Undoing the add gives 3 labels and 3 table rows, so no placeholder row remains.
        Assert.That(gl_lMasterFileMax & "|" & frmMain.objListTable.Rows.Count & "|" & frmMain.lblLabelTotal.Text.Trim(), [Is].EqualTo("2|3|3"))
    End Sub

    <Test>
    Public Sub SortOrdersTheListByDescription()
        AddThree()
        frmMain.mnucontextLabelListSort.PerformClick()
        Assert.That(Rows(), [Is].EqualTo({"Apple Juice|1|1 Large| ", "Banana|1|2 Medium| ", "Cherry Jam|1|0 X-Large| "}))
        ' Sorting moves whole labels: Cherry Jam's barcode in field 6 follows it to index 2.
        Assert.That(gl_sMasterFileArray(6, 2), [Is].EqualTo("5000000000017"))
        AddLabel("Aardvark Mints", "1.00", 1)
        frmMain.contextChangeAllSort.PerformClick()
        ' The other sort item sorts the newly added label to the top as well.
        Assert.That(Rows()(0), Does.StartWith("Aardvark Mints|"))
        Assert.That(frmMain.objListTable.Rows.Count, [Is].EqualTo(4))
    End Sub

    <Test>
    Public Sub QuantityChangesForAllAndForTheSelectedLabelsOnly1To99()
        AddThree()
        ' The input box gets "2.5", which is refused; OK dismisses the message, and "12" is
        ' accepted.
        d.Type("2.5").Press("OK").Type("12")
        frmMain.contextChangeAllQuantity.PerformClick()
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(1)), [Is].EqualTo({"12", "12", "12"}))
        SelectRows(0, 2)
        ' "150" is refused, then "07" is accepted and stored as "7".
        d.Type("150").Press("OK").Type("07")
        ' Column 2 is the quantity column. Both changed rows must repaint on screen.
        Assert.That(ShownAnew(AddressOf frmMain.mnucontextLabelListChangeQuantity.PerformClick, 2, 0, 2), Has.All.True)
        ' Field 8 holds the quantity.
        Assert.That(Enumerable.Range(0, 3).Select(Function(i) gl_sMasterFileArray(8, i)), [Is].EqualTo({"7", "12", "7"}))
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(1)), [Is].EqualTo({"7", "12", "7"}))
        Assert.That(d.Messages, [Is].EqualTo({"Whole numbers between 1 and 99 are only accepted for quantity values!"}))
        Assert.That(d.Pending, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub LabelTypeChangesForTheSelectedLabelsAndForAll()
        AddThree()
        SelectRows(0, 2)
        ' Column 3 is the type column.
        Assert.That(ShownAnew(AddressOf frmMain.mnucontextLabelListChangeTypeTo3.PerformClick, 3, 0, 2), Has.All.True)
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(2)), [Is].EqualTo({"3 Small", "1 Large", "3 Small"}))
        ' Shown as "3 Small", the type is stored as 4 in field 4.
        Assert.That(Val(gl_sMasterFileArray(4, 0)), [Is].EqualTo(4))
        d.OnForm(Of frmDefaultLabelStyle)(Sub(f)
                                              f.optType1.Checked = True
                                              f.buttOK.PerformClick()
                                          End Sub)
        frmMain.mnuEditChangeAllLabelTypes.PerformClick()
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(2)).Distinct(), [Is].EqualTo({"0 X-Large"}))
        ' The dialog's type 1 choice is kept in gl_iLabelStyleContext as 0.
        Assert.That(gl_iLabelStyleContext, [Is].EqualTo(0))
        d.OnForm(Of frmDefaultLabelStyle)(Sub(f)
                                              f.optType3.Checked = True
                                              f.buttOK.PerformClick()
                                          End Sub)
        frmMain.contextChangeAllLabelType.PerformClick()
        ' optType3 stores type 3 in field 4 of every label.
        Assert.That(Enumerable.Range(0, 3).Select(Function(i) Val(gl_sMasterFileArray(4, i))).Distinct(), [Is].EqualTo({3}))
        ' a clicked row shows its new type in the details
        ClickCell(1, 1)
        ' The combo index equals the stored type number.
        Assert.That(frmMain.ComboType.SelectedIndex, [Is].EqualTo(3))
        ' Undo reverts only the last change-all, leaving every label at "0 X-Large".
        frmMain.mnuEditUndo.PerformClick()
        Assert.That(Rows().Select(Function(s) s.Split("|"c)(2)).Distinct(), [Is].EqualTo({"0 X-Large"}))
    End Sub

    <Test>
    Public Sub OptionsShowAndHideTheirFieldsAndAutoSaveSavesANamedFile()
        NewList()
        With frmMain
            .mnuOptionsBarcode.PerformClick()
            .mnuOptionsPackSize.PerformClick()
            .mnuOptionsUnitPricing.PerformClick()
            ' Each option item hides its fields when first clicked, and a second click shows them
            ' again.
            Assert.That({.txtBarcode.Visible, .lblSummaryBarcode.Visible, .txtPackSize.Visible, .lblSummaryPackSize.Visible, .DetailLabel3.Visible, .DetailLabel4.Visible}, Has.All.False)
            .mnuOptionsBarcode.PerformClick()
            .mnuOptionsPackSize.PerformClick()
            .mnuOptionsUnitPricing.PerformClick()
            Assert.That({.txtBarcode.Visible, .txtPackSize.Visible, .DetailLabel3.Visible}, Has.All.True)
            AddLabel("Tea", "1.00", 1)
            .mnuOptionsAutoSave.PerformClick()
            Assert.That(.mnuOptionsAutoSave.Checked And .AutoSaveTimer.Enabled, [Is].True)
            ' Sets the file name directly, so auto-save has a named file to write.
            gl_sFileName = sWorkPath & "auto.LAB"
            ' The timer's OnTick is not public, so it is invoked through reflection to run one
            ' auto-save at once instead of waiting for a tick.
            GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(.AutoSaveTimer, {EventArgs.Empty})
            Assert.That(File.Exists(gl_sFileName) And Not gl_bChangesMade, [Is].True)
            ' A second click turns auto-save off and stops the timer.
            .mnuOptionsAutoSave.PerformClick()
            Assert.That(.AutoSaveTimer.Enabled, [Is].False)
        End With
    End Sub
End Class
