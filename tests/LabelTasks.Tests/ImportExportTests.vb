Imports System.IO

''' <summary>
''' Tools > Import and Tools > Export, and the import help. This build is the evaluation copy
''' (gl_bIsDemo True, as Main sets it), which refuses both; the job tests act as a registered copy
''' by setting gl_bIsDemo False themselves.
''' </summary>
<TestFixture>
Public Class ImportExportTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Rebuilt for each test in AsRegisteredCopy.
    ''' </summary>
    Private sImportErrorFile As String

    <SetUp>
    Public Sub AsRegisteredCopy()
        ' Every test starts as a registered copy. The refusal test sets gl_bIsDemo back to True
        ' itself.
        gl_bIsDemo = False
        sImportErrorFile = gl_sThisAppPath & "ImportError.txt"
        ' Removing the old problem file makes ReadAllLines see only this run's rows.
        If File.Exists(sImportErrorFile) Then File.Delete(sImportErrorFile)
    End Sub

    ''' <summary>Presses a button of a modal form after the answering timer tick has returned.</summary>
    Private Shared Sub Later(ByVal f As Form, ByVal butt As Button)
        ' Binds PerformClick to this button and posts it, so the click runs after the tick that
        ' ran the answer has returned.
        f.BeginInvoke(New MethodInvoker(AddressOf butt.PerformClick))
    End Sub

    Private Function WriteCsv(ByVal ParamArray sRows() As String) As String
        ' Every call overwrites the same labels.csv, one CSV row per line.
        Dim sFile As String = sWorkPath & "labels.csv"
        File.WriteAllLines(sFile, sRows)
        Return sFile
    End Function

    ''' <summary>Tools > Import with a chosen CSV, answering "About to import" with Yes.</summary>
    Private Function ImportFile(ByVal sFile As String, ByVal ParamArray sAfter() As String) As DialogAnswerer
        ' Queue order: the import window's Next once the Excel option is ticked, then the file
        ' dialog, Yes to "About to import", then one Press for each later message box. The caller
        ' must dispose the answerer to stop its timer.
        Dim d As New DialogAnswerer()
        d.OnForm(Of frmImport)(Sub(f) Later(f, f.butt_NextAction), Function(f) f.optMSExcel.Checked)
        d.ChooseFile(sFile).Press("Yes")
        For Each sButton As String In sAfter
            d.Press(sButton)
        Next
        Return d
    End Function

    Private Function ListColumn(ByVal sColumn As String) As List(Of String)
        ' One value per grid row, in row order.
        Return frmMain.objListTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(sColumn))).ToList()
    End Function

    <Test>
    Public Sub ThisBuildRefusesImportAndExport()
        ' As Main sets it in this build.
        gl_bIsDemo = True
        ' Cleared so the test can prove Export set no file.
        gl_sExportFile = Nothing
        NewList()
        AddLabel("Apple Juice 1L", "1.25", 1)
        Using d As New DialogAnswerer()
            ' One OK for each refusal message, Import first, then Export.
            d.Press("OK").Press("OK")
            frmMain.mnuToolsImport.PerformClick()
            frmMain.mnuToolsExport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Messages, [Is].EqualTo(New String() {
                "Import Label Information is available on the Registered Version of Label Tasks.",
                "Export Label Information is available on the Registered Version of Label Tasks."}))
            Assert.That(d.Pending, [Is].EqualTo(0))
        End Using
        ' The one label added is at index 0, so a value of 0 shows that Import added nothing.
        Assert.That(gl_lMasterFileMax, [Is].EqualTo(0))
        Assert.That(gl_sExportFile, [Is].Null)
    End Sub

    <Test>
    Public Sub ImportAddsTheGoodRowsAndListsTheBadRowsWithTheirReasons()
        ' Rows 2, 3, 4 and 7 are bad: WS price "abc", RS price with three decimals, type ".", and
        ' type 7. Row 5 shows that a quoted description may contain a comma. Row 6 shows that an
        ' empty type is accepted, and it ends up as "3 Small".
        Dim sFile As String = WriteCsv(
            "1.5,2,5012345678900,A.12,010124,310124,0,17.5,6 x 1L,AJ001,Organic Apple Juice",
            "abc,1.00,,B1,,,1,0,,BB1,Brown Bread",
            "2,3.456,,B2,,,1,0,,CK1,Carrot Cake",
            "0.99,1.49,,C3,,,.,0,,DM1,Dark Chocolate",
            "3.10,4,,D4,,,3,5,,EG1,""Eggs, Free Range""",
            "1,1,,,,,,,,FL1,Flour",
            "1,1,,,,,7,,,GH1,Ginger")
        ' No answers the box that reports problems at the end of the import.
        Using d As DialogAnswerer = ImportFile(sFile, "No")
            frmMain.mnuToolsImport.PerformClick()
            Application.DoEvents()
            ' On failure every seen message is joined into the assert text.
            Assert.That(d.Pending, [Is].EqualTo(0), String.Join(" | ", d.Messages))
            Assert.That(d.Messages.Last(), Does.StartWith("There were some problems found whilst doing the import"))
        End Using

        Assert.That(GridDescriptions(), [Is].EqualTo(New String() {"Organic Apple Juice", "Eggs, Free Range", "Flour"}))
        Assert.That(ListColumn("Label Type"), [Is].EqualTo(New String() {"0 X-Large", "3 Small", "3 Small"}))
        ' Columns A-K of the first row, as stored: description, WS, BIN, VAT, type + 1, pack size,
        ' barcode, not ticked, quantity 1, product code, start, end, RS.
        Dim sFirst As String() = Enumerable.Range(0, 13).Select(Function(i) gl_sMasterFileArray(i, 0)).ToArray()
        Assert.That(sFirst, [Is].EqualTo(New String() {"Organic Apple Juice", "1.50", "A.12", "17.50", "1", "6 x 1L",
                                                       "5012345678900", " ", "1", "AJ001", "010124", "310124", "2.00"}))
        ' The second stored row, Eggs, has both prices written with two decimals: 3.10 and 4.00.
        Assert.That(gl_sMasterFileArray(1, 1) & " " & gl_sMasterFileArray(12, 1), [Is].EqualTo("3.10 4.00"))
        Assert.That(gl_bChangesMade, [Is].True)

        Dim sProblems As String() = File.ReadAllLines(sImportErrorFile)
        ' Row numbers count CSV rows from 1 and are padded, as in "Row( 2)".
        Assert.That(sProblems, Has.Some.EqualTo("Row( 2) Column A - WS Price Not Provided Or Invalid"))
        Assert.That(sProblems, Has.Some.EqualTo("Row( 3) Column B - RS Price Invalid, must have two decimal places"))
        Assert.That(sProblems, Has.Some.EqualTo("Row( 4) Column E - Label Type Invalid"))
        Assert.That(sProblems, Has.Some.EqualTo("Row( 7) Column E - Label Type Invalid"))
        ' Exactly the four bad rows are reported.
        Assert.That(sProblems.Where(Function(s) s.StartsWith("Row(")).Count(), [Is].EqualTo(4))
    End Sub

    <Test>
    Public Sub ImportRefusesAFileOfFewerThanElevenColumnsThenImportsAGoodOneAndRefusesAListThatHasLabels()
        ' Only ten columns: the product code is missing. OK answers the style message, and the
        ' import window reopened afterwards is cancelled once Next is enabled.
        Dim sFile As String = WriteCsv("1.5,2,5012345678900,A12,010124,310124,0,17.5,6 x 1L,Organic Apple Juice")
        Using d As DialogAnswerer = ImportFile(sFile, "OK")
            d.OnForm(Of frmImport)(Sub(f) Later(f, f.butt_CancelAction), Function(f) f.butt_NextAction.Enabled)
            frmMain.mnuToolsImport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Pending, [Is].EqualTo(0), String.Join(" | ", d.Messages))
            Assert.That(d.Messages, [Is].EqualTo(New String() {"About to Import file labels.csv, do you want to continue?",
                "CSV File not in correct style, please see Import Help in the Help menu of Label Tasks."}))
        End Using
        ' -1 with gl_bListEmpty True means nothing was added.
        Assert.That(gl_lMasterFileMax, [Is].EqualTo(-1))
        Assert.That(gl_bListEmpty, [Is].True)

        ' a last row cut short ends the import with a message
        sFile = WriteCsv("1.5,2,5012345678900,A12,010124,310124,0,17.5,6 x 1L,AJ001,Organic Apple Juice", "2,3")
        ' Two OKs: one for the failure message and one for the box after it. Messages(1) follows
        ' the "About to Import" question.
        Using d As DialogAnswerer = ImportFile(sFile, "OK", "OK")
            d.OnForm(Of frmImport)(Sub(f) Later(f, f.butt_CancelAction), Function(f) f.butt_NextAction.Enabled)
            frmMain.mnuToolsImport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Pending, [Is].EqualTo(0), String.Join(" | ", d.Messages))
            Assert.That(d.Messages(1), [Is].EqualTo("Unable to successfully import information!"))
        End Using

        ' a comma after the last column, on every row
        sFile = WriteCsv("1.5,2,5012345678900,A12,010124,310124,0,17.5,6 x 1L,AJ001,Organic Apple Juice,", "2,3,,B1,,,1,0,,BB1,Brown Bread,")
        ' A trailing comma on every row gives an extra empty column that Import ignores.
        Using d As DialogAnswerer = ImportFile(sFile, "OK")
            frmMain.mnuToolsImport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Messages.Last(), [Is].EqualTo("Import Completed Successfully!"))
        End Using

        ' Once the list holds labels, Import is refused until a new file is opened.
        Using d As New DialogAnswerer()
            d.Press("OK")
            frmMain.mnuToolsImport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Messages, [Is].EqualTo(New String() {"You must open a New label file before Importing information."}))
        End Using
        Assert.That(GridDescriptions(), [Is].EqualTo(New String() {"Organic Apple Juice", "Brown Bread"}))
    End Sub

    ''' <summary>Tools > Export to this file; returns the export window's status line.</summary>
    Private Function ExportTo(ByVal sFile As String) As String
        ' Queue order: choose the file, OK a box, read the export window's status without closing
        ' it, then OK the completion message.
        Dim sStatus As String = Nothing
        Using d As New DialogAnswerer()
            d.ChooseFile(sFile).Press("OK")
            d.OnForm(Of frmExportProgress)(Sub(f) sStatus = f.lblStatus.Text)
            d.Press("OK")
            frmMain.mnuToolsExport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Pending, [Is].EqualTo(0), String.Join(" | ", d.Messages))
            Assert.That(d.Messages.Last(), [Is].EqualTo("Export Completed Successfully!"))
        End Using
        Return sStatus
    End Function

    <Test>
    Public Sub ExportWritesOneFixedWidthLinePerLabelFromTheFirst()
        NewList()
        ' Bin and product code are set before AddLabel so the label carries them.
        frmMain.txtBinLocation.Text = "A12"
        frmMain.txtProductCode.Text = "AJ001"
        AddLabel("Apple Juice 1L", "1.25", 1, "5012345678900")
        Dim sFile As String = sWorkPath & "one.TXT"
        ' An earlier import file is set to show that the status names the chosen export file.
        gl_sImportFile = sWorkPath & "earlier.csv"
        Assert.That(ExportTo(sFile), [Is].EqualTo("Exporting " & sFile))
        ' Fixed widths: code 6, description 35, two prices 8 each, bin 5, VAT 5, type 10, a blank
        ' 10, barcode 37, two blanks of 6, then "NO".
        Dim sFirst As String = String.Join(",", "AJ001 ", "Apple Juice 1L".PadRight(35), "1.25    ", "0.00    ",
            "A12  ", "0.00 ", "0 X-Large ", "".PadRight(10), "5012345678900".PadRight(37), "      ", "      ", "NO")
        Assert.That(File.ReadAllLines(sFile), [Is].EqualTo(New String() {sFirst}))

        AddLabel("Bread, Brown", "2", 4, "", "3")
        sFile = sWorkPath & "two.txt"
        ExportTo(sFile)
        Dim sLines As String() = File.ReadAllLines(sFile)
        Assert.That(sLines.Length, [Is].EqualTo(2))
        Assert.That(sLines(0), [Is].EqualTo(sFirst))
        ' A description with a comma is quoted and padded inside the quotes to 35 characters (12 +
        ' 23). An empty code is written as six spaces, and the price "2" as "2.00    ".
        Assert.That(sLines(1), Does.StartWith("      ,""Bread, Brown" & "".PadRight(23) & """,2.00    ,"))
        StringAssert.Contains(",3 Small   ,", sLines(1))
    End Sub

    <Test>
    Public Sub ImportHelpFromTheHelpMenuAndTheImportWindowShowsTheColumns()
        Dim seen As New List(Of String)
        Using d As New DialogAnswerer()
            ' The menu's help comes first. Then the import window opens the same help, and Cancel
            ' waits until no help form is open.
            d.OnForm(Of frmRtfHelpGuide)(Sub(f)
                                             seen.Add(f.Text & ": " & f.rtfHelpDocument.Text)
                                             Later(f, f.butt_Close)
                                         End Sub, Function(f) f.rtfHelpDocument.TextLength > 0)
            frmMain.mnuHelpImportExport.PerformClick()
            d.OnForm(Of frmImport)(Sub(f) Later(f, f.butt_ImportHelp), Function(f) f.optMSExcel.Checked)
            d.OnForm(Of frmRtfHelpGuide)(Sub(f)
                                             seen.Add(f.Text & ": " & f.rtfHelpDocument.Text)
                                             Later(f, f.butt_Close)
                                         End Sub, Function(f) f.rtfHelpDocument.TextLength > 0)
            d.OnForm(Of frmImport)(Sub(f) Later(f, f.butt_CancelAction), Function(f) Not Application.OpenForms.OfType(Of frmRtfHelpGuide)().Any())
            frmMain.mnuToolsImport.PerformClick()
            Application.DoEvents()
            Assert.That(d.Pending, [Is].EqualTo(0), String.Join(" | ", d.Messages))
        End Using
        ' Both routes must show the import help with columns A to K.
        Assert.That(seen.Count, [Is].EqualTo(2))
        For Each sHelp As String In seen
            Assert.That(sHelp, Does.StartWith("Import Help: "))
            StringAssert.Contains("Column A - WS price", sHelp)
            StringAssert.Contains("Column K - Description", sHelp)
        Next
    End Sub
End Class
