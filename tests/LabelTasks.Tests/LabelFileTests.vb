Imports System.IO
Imports System.Reflection

''' <summary>
''' The label-file jobs of the File menu (Save As, Save, Open, Close, Exit, Merge, Print Product List),
''' Options > Auto Save, the Preview button, and the .LAB file they write and read, driven through the
''' main window's menus and buttons with their dialogs answered as a user would.
''' </summary>
<TestFixture>
Public Class LabelFileTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Each expected window title is "[" followed by the file name and then this suffix. Every
    ''' title assertion goes through this constant, so a change to the program's title text is made
    ''' here once.
    ''' </summary>
    Private Const TITLE_END As String = "] - Label Tasks 1.3 (UNLICENSED EVALUATION COPY -  14 USES LEFT)"

    ''' <summary>Queues the answers, does the action, and returns the messages it showed.</summary>
    Private Function Answered(ByVal answers As Action(Of DialogAnswerer), ByVal act As Action) As List(Of String)
        ' The answerer exists before the action runs, so its queued answers are ready when the
        ' first dialog opens. Disposing it at the end of the block stops it answering dialogs
        ' raised by later calls.
        Using d As New DialogAnswerer()
            answers(d)
            act()
            ' Lets messages posted during the action run before the pending count is read, such as
            ' clicks queued with BeginInvoke.
            Application.DoEvents()
            ' Each queued answer that no dialog used is still pending. A nonzero count fails the
            ' test and lists the messages that did show, so a prompt that never came is caught.
            Assert.That(d.Pending, [Is].EqualTo(0), "dialogs that never came; seen: " & String.Join("|", d.Messages))
            ' Callers compare this list with the exact prompts they expect; an empty list means no
            ' message box appeared.
            Return d.Messages
        End Using
    End Function

    ''' <summary>
    ''' Queues nothing. Passed where an action is expected to raise no dialog, so Answered only
    ''' confirms that nothing is left pending.
    ''' </summary>
    Private Shared Sub NoAnswers(ByVal d As DialogAnswerer)
    End Sub

    ''' <summary>A new list of three labels: one with a comma in its description, one marked for printing.</summary>
    Private Sub MakeList()
        NewList()
        AddLabel("Apples, Red", "1.25", 1, "5012345678900")
        ' Only the second label is added with the print box ticked, so exactly one label starts
        ' marked for printing. The box is cleared again before the third label.
        frmMain.checkSelectedForPrinting.Checked = True
        AddLabel("Brown Bread", "2", 2, "5000000000017", "3")
        frmMain.checkSelectedForPrinting.Checked = False
        AddLabel("Cheese", "3.50", 3)
    End Sub

    ''' <summary>The descriptions of the labels in the list, first to last.</summary>
    Private Shared Function Labels() As List(Of String)
        Dim s As New List(Of String)
        ' gl_lMasterFileMax is the index of the last label and is -1 for an empty list. In that
        ' case the loop does not run and an empty list comes back. Row 0 of the array holds the
        ' description.
        For l As Long = 0 To gl_lMasterFileMax
            s.Add(gl_sMasterFileArray(0, l))
        Next
        Return s
    End Function

    Private Function SaveAs(ByVal sName As String) As List(Of String)
        Return Answered(Sub(d) d.ChooseFile(sWorkPath & sName), AddressOf frmMain.mnuFileSaveAs.PerformClick)
    End Function

    Private Function Open(ByVal sName As String, Optional ByVal answers As Action(Of DialogAnswerer) = Nothing) As List(Of String)
        Return Answered(Sub(d)
                            ' The file choice is queued first because the file dialog is the first
                            ' thing Open shows. Extra answers, such as the OK for an error
                            ' message, follow it.
                            d.ChooseFile(sWorkPath & sName)
                            If answers IsNot Nothing Then answers(d)
                        End Sub, AddressOf frmMain.mnuFileOpen.PerformClick)
    End Function

    ''' <summary>The labels that the file holds, as File > Open in a fresh list reads them.</summary>
    Private Function LabelsInFile(ByVal sName As String) As List(Of String)
        ' Close runs first so the labels read back come only from the file. Every caller calls
        ' this right after a save, so no save prompt is expected.
        Answered(AddressOf NoAnswers, AddressOf frmMain.mnuFileClose.PerformClick)
        Open(sName)
        Return Labels()
    End Function

    <Test>
    Public Sub SaveAsWritesTheListNamesItInTheTitleAndClosingThenAsksNothing()
        MakeList()
        ' An empty message list shows that saving under a new name raised no prompt.
        Assert.That(SaveAs("shop.LAB"), [Is].Empty)
        Assert.That(File.Exists(sWorkPath & "shop.LAB"), [Is].True)
        Assert.That(frmMain.Text, [Is].EqualTo("[shop.LAB" & TITLE_END))
        Assert.That(gl_bChangesMade, [Is].False)
        ' Because the save cleared gl_bChangesMade, closing the window asks nothing and disposes
        ' it.
        Assert.That(Answered(AddressOf NoAnswers, AddressOf frmMain.Close), [Is].Empty)
        Assert.That(frmMain.IsDisposed, [Is].True)
    End Sub

    <Test>
    Public Sub SaveAsCancelledOrToAFileThatIsNotLabWritesNothingAndKeepsTheChanges()
        MakeList()
        ' Cancelling the file dialog writes nothing and shows no message.
        Assert.That(Answered(Sub(d) d.CancelFile(), AddressOf frmMain.mnuFileSaveAs.PerformClick), [Is].Empty)
        ' A name without the .LAB extension is passed over without a message.
        Assert.That(SaveAs("shop.txt"), [Is].Empty)
        ' The pattern shop* would find shop.LAB or shop.txt, so an empty result shows that neither
        ' cancelled save wrote a file.
        Assert.That(Directory.GetFiles(sWorkPath, "shop*"), [Is].Empty)
        Assert.That(gl_bChangesMade, [Is].True)
        ' No "[" at the start means the title still names no file.
        Assert.That(frmMain.Text, Does.StartWith("Label Tasks 1.3"))
        ' Yes to saving before New, Open or Close, then a dismissed dialog: the list stays open
        For Each item As MenuItem In {frmMain.mnuFileNew, frmMain.mnuFileOpen, frmMain.mnuFileClose}
            ' New, Open and Close each ask to save first. Yes leads to a file dialog, which is
            ' cancelled here, so the one message counted is the save question.
            Assert.That(Answered(Sub(d) d.Press("Yes").CancelFile(), AddressOf item.PerformClick), Has.Count.EqualTo(1))
        Next
        ' After all three attempts the list is unchanged: 3 labels, still open and still carrying
        ' unsaved changes.
        Assert.That(Labels().Count & "|" & gl_bFileOpen & "|" & gl_bChangesMade, [Is].EqualTo("3|True|True"))
    End Sub

    <Test>
    Public Sub EveryFieldOfEveryLabelReadsBackAsWritten()
        MakeList()
        ' These values carry a comma, quotes, a backslash, a non-ASCII character, a trailing space
        ' and an empty string. Each must come back from the file exactly as written.
        gl_sMasterFileArray(2, 0) = "Aisle 3, ""top"" shelf"
        gl_sMasterFileArray(9, 1) = "C:\codes\7,8"
        gl_sMasterFileArray(12, 2) = "€0.50 per kg "
        gl_sMasterFileArray(10, 2) = ""
        ' VB array bounds are inclusive, so (12, 2) holds fields 0 to 12 for labels 0 to 2.
        Dim sWritten(12, 2) As String
        For l As Integer = 0 To 2
            For f As Integer = 0 To 12
                ' Coalescing Nothing to "" lets an unset field and an empty field read back
                ' compare as equal.
                sWritten(f, l) = If(gl_sMasterFileArray(f, l), "")
            Next
        Next
        ' Field 7 is the print mark. Label 1 was added with the box ticked, and label 0 without
        ' it.
        Assert.That(gl_sMasterFileArray(7, 1), [Is].EqualTo(CStr(LABEL_CHECKED)))
        Assert.That(gl_sMasterFileArray(7, 0), [Is].EqualTo(LABEL_X))
        SaveAs("every.LAB")
        ' Reads the file back through Close and then Open, so the comparison below checks what the
        ' file itself held.
        Assert.That(LabelsInFile("every.LAB"), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese"}))
        For l As Integer = 0 To 2
            For f As Integer = 0 To 12
                Assert.That(If(gl_sMasterFileArray(f, l), ""), [Is].EqualTo(sWritten(f, l)), "label " & l & " field " & f)
            Next
        Next
        ' The grid is rebuilt from the file with the labels in their saved order.
        Assert.That(GridDescriptions().Take(3), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese"}))
        ' The grid's Print column shows the mark read from field 7 of label 1.
        Assert.That(frmMain.objListTable.Rows(1)("Print"), [Is].EqualTo(CStr(LABEL_CHECKED)))
        Assert.That(frmMain.Text, [Is].EqualTo("[every.LAB" & TITLE_END))
        Assert.That(gl_bChangesMade, [Is].False)
    End Sub

    <Test>
    Public Sub SaveAsksForANameOnlyWhenTheListHasNoneAndThenWritesToTheOpenFile()
        MakeList()
        ' When the list has no file name, Save shows the file dialog just as Save As does.
        Assert.That(Answered(Sub(d) d.ChooseFile(sWorkPath & "week.LAB"), AddressOf frmMain.mnuFileSave.PerformClick), [Is].Empty)
        Assert.That(frmMain.Text, [Is].EqualTo("[week.LAB" & TITLE_END))
        AddLabel("Dates", "4", 1)
        ' Now that the list has a name, Save writes to week.LAB without any dialog.
        Assert.That(Answered(AddressOf NoAnswers, AddressOf frmMain.mnuFileSave.PerformClick), [Is].Empty)
        Assert.That(gl_bChangesMade, [Is].False)
        Assert.That(LabelsInFile("week.LAB"), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese", "Dates"}))
    End Sub

    <Test>
    Public Sub OpenIgnoresACancelledDialogAndAFileThatIsNotLabAndSaysWhenItCannotReadOne()
        MakeList()
        SaveAs("shop.LAB")
        ' notes.txt fails the extension check; broken.LAB passes it but its contents cannot be
        ' read as labels.
        File.WriteAllText(sWorkPath & "notes.txt", "1" & vbCrLf)
        File.WriteAllText(sWorkPath & "broken.LAB", "not a label file" & vbCrLf)
        Assert.That(Answered(Sub(d) d.CancelFile(), AddressOf frmMain.mnuFileOpen.PerformClick), [Is].Empty)
        ' A chosen file without the .LAB extension is ignored silently, so the list and title
        ' checked next stay as they were.
        Assert.That(Open("notes.txt"), [Is].Empty)
        Assert.That(Labels(), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese"}))
        Assert.That(frmMain.Text, [Is].EqualTo("[shop.LAB" & TITLE_END))
        ' An unreadable .LAB file shows an error naming its full path, which needs an OK.
        Assert.That(Open("broken.LAB", Sub(d) d.Press("OK")), [Is].EqualTo(New String() {"Could Not Open File " & sWorkPath & "broken.LAB"}))
        ' a label whose stored type is not one of the list's: the labels before it are listed, and the user told
        Dim sLines As String() = File.ReadAllLines(sWorkPath & "shop.LAB")
        ' With one leading line and then 13 lines per label, index 1 + 13 + 4 is field 4 of the
        ' second label, which holds its label type. The value 7 is outside the stored types the
        ' tests use, which run from 1 to 4.
        sLines(1 + 13 + 4) = "7"
        File.WriteAllLines(sWorkPath & "odd.LAB", sLines)
        Assert.That(Open("odd.LAB", Sub(d) d.Press("OK")).Single(), Does.StartWith("Unable to list all the labels!"))
        ' Only the labels before the bad one reach the grid.
        Assert.That(GridDescriptions(), [Is].EqualTo(New String() {"Apples, Red"}))
        ' The grid stays bound to the main list table after the partial read.
        Assert.That(frmMain.SelectedLabelsGrid.DataSource, [Is].SameAs(frmMain.objListTable))
    End Sub

    ''' <summary>Opens a new main window as Main does when the program is started with this argument.</summary>
    Private Function StartWith(ByVal sLaunchFile As String, ByVal answers As Action(Of DialogAnswerer)) As List(Of String)
        ' Resets the module-level state left by the old window, so the new window starts as a
        ' fresh run of the program would.
        frmMain.Dispose()
        bObjListTableInitialised = False
        gl_bListEmpty = True
        gl_bNullRowAdded = False
        gl_lMasterFileMax = -1
        gl_bFileOpen = False
        gl_bChangesMade = False
        gl_sFileName = Nothing
        ' gl_sLaunchFile stands in for the program's start argument. The new window reads it when
        ' it is shown.
        gl_sLaunchFile = sLaunchFile
        frmMain = New frmLabelTasks()
        ' The launch file is opened when the form is shown, so dialog answers are wrapped around
        ' Show.
        Return Answered(answers, AddressOf frmMain.Show)
    End Function

    <Test>
    Public Sub StartedWithALabFileTheProgramOpensItOrSaysItCannot()
        MakeList()
        SaveAs("launch.LAB")
        Assert.That(StartWith(sWorkPath & "launch.LAB", AddressOf NoAnswers), [Is].Empty)
        Assert.That(Labels(), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese"}))
        Assert.That(GridDescriptions().Take(3), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese"}))
        Assert.That(frmMain.Text, [Is].EqualTo("[launch.LAB" & TITLE_END))
        ' With a file open, both Save and Merge are enabled.
        Assert.That(frmMain.mnuFileSave.Enabled And frmMain.mnuFileMerge.Enabled, [Is].True)

        ' A launch file that does not exist gets the same message as an unreadable one.
        Assert.That(StartWith(sWorkPath & "gone.LAB", Sub(d) d.Press("OK")), [Is].EqualTo(New String() {"Could Not Open File " & sWorkPath & "gone.LAB"}))
    End Sub

    <Test>
    Public Sub CloseAsksToSaveChangesAndCancelStaysNoDiscardsYesSaves()
        MakeList()
        SaveAs("shop.LAB")
        AddLabel("Dates", "4", 1)
        Dim sAsk As String = "Do you want to save changes made?"
        ' Cancel keeps the list open with all 4 labels.
        Assert.That(Answered(Sub(d) d.Press("Cancel"), AddressOf frmMain.mnuFileClose.PerformClick), [Is].EqualTo(New String() {sAsk}))
        Assert.That(Labels().Count, [Is].EqualTo(4))
        Assert.That(gl_bFileOpen, [Is].True)
        ' No closes the list without saving, which empties it and disables Save.
        Assert.That(Answered(Sub(d) d.Press("No"), AddressOf frmMain.mnuFileClose.PerformClick), [Is].EqualTo(New String() {sAsk}))
        Assert.That(Labels(), [Is].Empty)
        Assert.That(frmMain.mnuFileSave.Enabled, [Is].False)
        Open("shop.LAB")
        Assert.That(Labels().Count, [Is].EqualTo(3))
        AddLabel("Eggs", "1", 1)
        ' Yes saves to the open file. No file dialog appears, because the list already has a name.
        Assert.That(Answered(Sub(d) d.Press("Yes"), AddressOf frmMain.mnuFileClose.PerformClick), [Is].EqualTo(New String() {sAsk}))
        Open("shop.LAB")
        Assert.That(Labels(), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese", "Eggs"}))
    End Sub

    ''' <summary>
    ''' Exit and closing the window ask in this wording, which differs from the prompt File &gt;
    ''' Close uses.
    ''' </summary>
    Private Const EXIT_ASK As String = "Changes made are not saved, do you want to save them?"

    <Test>
    Public Sub ExitWithChangesAsksAndCancelStaysThenYesSavesAndCloses()
        MakeList()
        SaveAs("shop.LAB")
        AddLabel("Dates", "4", 1)
        Assert.That(Answered(Sub(d) d.Press("Cancel"), AddressOf frmMain.mnuFileExit.PerformClick), [Is].EqualTo(New String() {EXIT_ASK}))
        ' After Cancel the window stays up and keeps the unsaved label.
        Assert.That(frmMain.Visible, [Is].True)
        Assert.That(Labels().Count, [Is].EqualTo(4))
        Assert.That(Answered(Sub(d) d.Press("Yes"), AddressOf frmMain.mnuFileExit.PerformClick), [Is].EqualTo(New String() {EXIT_ASK}))
        Assert.That(frmMain.IsDisposed, [Is].True)
        ' Cleared as StartWith does before a new main window is made.
        bObjListTableInitialised = False
        frmMain = New frmLabelTasks()
        frmMain.Show()
        Open("shop.LAB")
        Assert.That(Labels().Count, [Is].EqualTo(4))
    End Sub

    <Test>
    Public Sub ClosingTheWindowWithChangesAsksAndNoClosesWithoutSaving()
        MakeList()
        SaveAs("shop.LAB")
        ' The last write time is taken here so the check after No can show the file was left
        ' untouched.
        Dim dtSaved As DateTime = File.GetLastWriteTimeUtc(sWorkPath & "shop.LAB")
        AddLabel("Dates", "4", 1)
        Assert.That(Answered(Sub(d) d.Press("No"), AddressOf frmMain.Close), [Is].EqualTo(New String() {EXIT_ASK}))
        Assert.That(frmMain.IsDisposed, [Is].True)
        Assert.That(File.GetLastWriteTimeUtc(sWorkPath & "shop.LAB"), [Is].EqualTo(dtSaved))
    End Sub

    ''' <summary>
    ''' Run only in a child process by the test below (File > Exit with nothing to save ends the
    ''' process): saves a list, notes that it goes on to exit, exits, and notes what follows if the
    ''' program is still there.
    ''' </summary>
    <Test, Explicit>
    Public Sub ExitChild()
        ' Without the variable, as in an ordinary run, the child test does nothing. The parent
        ' test passes the path of the note file through this variable.
        Dim sNote As String = Environment.GetEnvironmentVariable("LT_EXIT_NOTE")
        If sNote Is Nothing Then Return
        MakeList()
        SaveAs("shop.LAB")
        ' Written before Exit so the parent can tell that the child reached the exit step and that
        ' the save had written the file.
        File.WriteAllText(sNote, "EXITING " & File.Exists(sWorkPath & "shop.LAB"))
        Dim sSeen As List(Of String) = Answered(AddressOf NoAnswers, AddressOf frmMain.mnuFileExit.PerformClick)
        ' This line runs only if Exit failed to end the process.
        File.AppendAllText(sNote, " NOT ENDED: " & String.Join("|", sSeen))
    End Sub

    <Test>
    Public Sub ExitRightAfterSaveAsEndsTheProgramWithoutAsking()
        Dim sNote As String = sWorkPath & "exit.txt"
        Dim sAgent As String = Environment.GetCommandLineArgs()(0)
        ' Looks for the console runner two directories above the running agent first, then beside
        ' it.
        Dim sConsole As String = Path.Combine(Path.GetDirectoryName(sAgent), "..", "..", "nunit3-console.exe")
        If Not File.Exists(sConsole) Then sConsole = Path.Combine(Path.GetDirectoryName(sAgent), "nunit3-console.exe")
        ' Runs only ExitChild, in-process under mono, so an exit that ends the process ends this
        ' child and not the test run.
        Dim info As New ProcessStartInfo("mono", """" & sConsole & """ """ & GetType(LabelFileTests).Assembly.Location & """ --inprocess --noresult --where ""test == LabelTasks.Tests.LabelFileTests.ExitChild""")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        ' Setting the variable is what makes ExitChild act.
        info.EnvironmentVariables("LT_EXIT_NOTE") = sNote
        Using p As Process = Process.Start(info)
            ' The output is read to its end before waiting, so a full output pipe cannot stall the
            ' child.
            Dim sOut As String = p.StandardOutput.ReadToEnd()
            Assert.That(p.WaitForExit(120000), [Is].True)
            ' "Test Count" appears in the runner's closing summary. Its absence shows the process
            ' ended inside the test, before the summary was printed.
            StringAssert.DoesNotContain("Test Count", sOut)
        End Using
        ' The note holds exactly "EXITING True", so nothing was appended after Exit.
        Assert.That(File.ReadAllText(sNote), [Is].EqualTo("EXITING True"))
    End Sub

    <Test>
    Public Sub AutoSaveSavesTheOpenNamedFileOnTheTimersTick()
        MakeList()
        SaveAs("auto.LAB")
        AddLabel("Dates", "4", 1)
        frmMain.mnuOptionsAutoSave.PerformClick()
        Assert.That(frmMain.mnuOptionsAutoSave.Checked And frmMain.AutoSaveTimer.Enabled, [Is].True)
        ' Shortens the interval to 100 ms so a tick comes quickly.
        frmMain.AutoSaveTimer.Interval = 100
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' Timer ticks arrive through the message loop, so messages are pumped until the save
        ' clears the flag or 5 seconds pass.
        While gl_bChangesMade And sw.ElapsedMilliseconds < 5000
            Application.DoEvents()
        End While
        Assert.That(gl_bChangesMade, [Is].False)
        ' Stops the timer so no later tick can save in the middle of the steps that follow.
        frmMain.AutoSaveTimer.Enabled = False
        Assert.That(LabelsInFile("auto.LAB").Count, [Is].EqualTo(4))
    End Sub

    ''' <summary>Saves a list of these labels (each with the barcode given after a "|") as sName, then makes the three-label list.</summary>
    Private Sub MakeMergeFile(ByVal sName As String, ByVal ParamArray sLabels() As String)
        NewList()
        For Each s As String In sLabels
            ' Each entry is split at "|": the text before it is the description and the text after
            ' it, if any, the barcode. Every label gets price 9.99 and type 4.
            AddLabel(s.Split("|"c)(0), "9.99", 4, If(s.Contains("|"), s.Split("|"c)(1), ""))
        Next
        SaveAs(sName)
        ' The merge file is saved before MakeList replaces the open list, so no save prompt comes
        ' between them.
        MakeList()
    End Sub

    ''' <summary>Presses a frmMerge button later from the message loop, as a user's click comes (the merge waits in it).</summary>
    Private Shared Sub Later(ByVal f As Form, ByVal b As Button)
        ' BeginInvoke queues the click to run after the current handler returns, from the message
        ' loop that the merge window waits in.
        f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    Private Shared Function MergeShown(ByVal f As frmMerge) As Boolean
        ' The title takes this form once the merge window shows the chosen file name.
        Return f.Text.StartsWith("Merge Label File - [")
    End Function

    ''' <summary>File > Merge of sName: chooses the option, answers each duplicate with the button named (Cancel too), then presses sFinish (Merge or Cancel; "" for none).</summary>
    Private Function Merge(ByVal sName As String, ByVal bWholeFile As Boolean, ByVal sDuplicateAnswers() As String, Optional ByVal listWindow As Action(Of frmListWindow) = Nothing, Optional ByVal sFinish As String = "Merge") As List(Of String)
        Return Answered(Sub(d)
                            ' Answers are queued in the order the dialogs appear: file dialog,
                            ' merge options, list window, each duplicate, then the finish step.
                            d.ChooseFile(sWorkPath & sName)
                            d.OnForm(Of frmMerge)(Sub(f)
                                                      ' Both radio buttons are set, so the choice is
                                                      ' explicit whatever the window's default was.
                                                      f.optAllItems.Checked = bWholeFile
                                                      f.optSelectedItems.Checked = Not bWholeFile
                                                      Later(f, f.buttNext)
                                                  End Sub, AddressOf MergeShown)
                            If listWindow IsNot Nothing Then d.OnForm(Of frmListWindow)(listWindow, AddressOf ListShown)
                            For Each sButton As String In sDuplicateAnswers
                                ' A duplicate question is recognised by its panel being visible.
                                ' Each queued button then answers one duplicate in turn.
                                d.OnForm(Of frmMerge)(Sub(f) DialogAnswerer.ClickButton(f, sButton), Function(f) f.DuplicatePanel.Visible)
                            Next
                            ' Finish waits until the closing message shows and Next is enabled
                            ' again, so the press lands on the final step.
                            If sFinish <> "" Then d.OnForm(Of frmMerge)(Sub(f) Later(f, If(sFinish = "Merge", f.buttNext, f.buttCancel)), Function(f) f.lblFinishMessage.Visible And f.buttNext.Enabled)
                        End Sub, AddressOf frmMain.mnuFileMerge.PerformClick)
    End Function

    <Test>
    Public Sub MergeWholeFileAddsItsLabelsAndAsksReplaceAddOrSkipForEachMatch()
        MakeMergeFile("more.LAB", "Apples, Red|5012345678900", "Figs", "Cheese|123")
        ' Only the first Apples label prompts here; the result shows Figs and the second Cheese
        ' were appended without a question.
        Assert.That(Merge("more.LAB", True, {"Replace"}), [Is].Empty)
        Assert.That(Labels(), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese", "Figs", "Cheese"}))
        ' Replace takes the merged label's price, 9.99, in place of 1.25.
        Assert.That(gl_sMasterFileArray(1, 0), [Is].EqualTo("9.99"))
        Assert.That(GridDescriptions().Take(5), [Is].EqualTo(Labels()))
        Assert.That(gl_bChangesMade, [Is].True)
        ' On the second merge all three file labels prompt. Add appends another Apples, and Skip
        ' leaves Figs and Cheese as they are.
        Assert.That(Merge("more.LAB", True, {"Add", "Skip", "Skip"}), [Is].Empty)
        Assert.That(Labels(), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese", "Figs", "Cheese", "Apples, Red"}))
    End Sub

    ''' <summary>Clicks a cell of a DataGrid as the mouse does: press and release in its middle.</summary>
    Private Shared Sub ClickCell(ByVal grid As DataGrid, ByVal iRow As Integer, ByVal iCol As Integer)
        Dim r As Rectangle = grid.GetCellBounds(iRow, iCol)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each sEvent As String In {"OnMouseDown", "OnMouseUp"}
            ' OnMouseDown and OnMouseUp are not public, so they are called through reflection. A
            ' press at the cell's centre goes through the grid's own hit testing, as a real click
            ' does.
            GetType(DataGrid).GetMethod(sEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {e})
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>True once the list window has loaded every label (it lets the user act while it loads).</summary>
    Private Shared Function ListShown(ByVal f As frmListWindow) As Boolean
        ' The count label reaches gl_lMasterFileMax + 1 only after the last label has loaded.
        Return f.lblLabelCount.Text.Trim() = CStr(gl_lMasterFileMax + 1)
    End Function

    Private Shared Function Rows(ByVal f As frmListWindow, ByVal sColumn As String) As List(Of String)
        ' Returns one column of the window's bound table, as strings in row order.
        Return DirectCast(f.SelectedLabelsGrid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(sColumn))).ToList()
    End Function

    <Test>
    Public Sub MergeTickedLabelsAddsOnlyThoseTickedInTheSortedListWindow()
        MakeMergeFile("more.LAB", "Honey", "Figs", "Grapes", "Ice")
        Dim sShown As New List(Of String)
        Merge("more.LAB", False, {}, Sub(f)
                                         ' After sorting, the rows are Figs, Grapes, Honey, Ice.
                                         ' The cell at row 1, column 3 is the Select cell of
                                         ' Grapes, and row 3 is Ice, which the context menu then
                                         ' marks.
                                         f.frmMergeContextSort.PerformClick()
                                         sShown.AddRange(Rows(f, "Description"))
                                         ClickCell(f.SelectedLabelsGrid, 1, 3)
                                         f.SelectedLabelsGrid.Select(3)
                                         f.MergeContextMenuSelect.PerformClick()
                                         sShown.Add(f.lblNumberSelected.Text.Trim())
                                         f.buttOk.PerformClick()
                                     End Sub)
        Assert.That(sShown, [Is].EqualTo(New String() {"Figs", "Grapes", "Honey", "Ice", "2"}))
        ' Only the two marked labels, Grapes and Ice, are merged into the list.
        Assert.That(Labels(), [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese", "Grapes", "Ice"}))
    End Sub

    <Test>
    Public Sub MergeCancelledAtAnyStepLeavesTheOpenListAsItWas()
        MakeMergeFile("more.LAB", "Apples, Red|5012345678900", "Cheese", "Figs", "Grapes", "Honey")
        ' Saving after MakeMergeFile leaves gl_bChangesMade false. The checks below use that to
        ' show that a cancelled merge adds no changes.
        SaveAs("shop.LAB")
        Dim sBefore As List(Of String) = Labels()
        Assert.That(Answered(Sub(d) d.CancelFile(), AddressOf frmMain.mnuFileMerge.PerformClick), [Is].Empty)
        Answered(Sub(d)
                     d.ChooseFile(sWorkPath & "more.LAB")
                     d.OnForm(Of frmMerge)(Sub(f) f.buttCancel.PerformClick(), AddressOf MergeShown)
                 End Sub, AddressOf frmMain.mnuFileMerge.PerformClick)
        Assert.That(Labels(), [Is].EqualTo(sBefore))
        Merge("more.LAB", False, {}, Sub(f)
                                         ' Select All followed by Cancel in the list window. No
                                         ' finish press is queued, because the merge never reaches
                                         ' that step.
                                         f.buttSelectAll.PerformClick()
                                         f.buttCancel.PerformClick()
                                     End Sub, "")
        Assert.That(Labels(), [Is].EqualTo(sBefore))
        ' Cancel at the second duplicate, after replacing the first; then Cancel once merged
        Merge("more.LAB", True, {"Replace", "Cancel"}, Nothing, "")
        Assert.That(Labels(), [Is].EqualTo(sBefore))
        Assert.That(GridDescriptions().Take(3), [Is].EqualTo(sBefore))
        ' Cancelling at the second duplicate also undoes the first Replace: label 0 has its old
        ' price 1.25 and no change is recorded.
        Assert.That(gl_sMasterFileArray(1, 0) & "|" & gl_bChangesMade, [Is].EqualTo("1.25|False"))
        ' Cancel at the finish step, after Replace and Add, likewise leaves the list as it was.
        Merge("more.LAB", True, {"Replace", "Add"}, Nothing, "Cancel")
        Assert.That(Labels(), [Is].EqualTo(sBefore))
        Assert.That(gl_sMasterFileArray(1, 0) & "|" & gl_bChangesMade, [Is].EqualTo("1.25|False"))
    End Sub

    <Test>
    Public Sub PreviewAndPrintProductListShowTheLabelsAndASelectClickTogglesThePrintMark()
        MakeList()
        Dim sShown As New List(Of String)
        Answered(Sub(d) d.OnForm(Of frmListWindow)(Sub(f)
                                                      sShown.AddRange(Rows(f, "Description"))
                                                      ' Clicking the Select column toggles each row's
                                                      ' mark: row 0 was unmarked and becomes checked, and
                                                      ' row 1 was checked and becomes LABEL_X.
                                                      ClickCell(f.SelectedLabelsGrid, 0, 3)
                                                      ClickCell(f.SelectedLabelsGrid, 1, 3)
                                                      sShown.AddRange(Rows(f, "Select"))
                                                      f.buttOk.PerformClick()
                                                  End Sub, AddressOf ListShown), AddressOf frmMain.butt_Preview.PerformClick)
        Assert.That(sShown, [Is].EqualTo(New String() {"Apples, Red", "Brown Bread", "Cheese", CStr(LABEL_CHECKED), LABEL_X, LABEL_X}))
        ' The toggles made in the preview window are written back to field 7 and to the main
        ' grid's Print column.
        Assert.That(gl_sMasterFileArray(7, 0), [Is].EqualTo(CStr(LABEL_CHECKED)))
        Assert.That(gl_sMasterFileArray(7, 1), [Is].EqualTo(LABEL_X))
        Assert.That(frmMain.objListTable.Rows.Cast(Of DataRow)().Take(3).Select(Function(r) CStr(r("Print"))), [Is].EqualTo(New String() {CStr(LABEL_CHECKED), LABEL_X, LABEL_X}))
        sShown.Clear()
        Answered(Sub(d) d.OnForm(Of frmListWindow)(Sub(f)
                                                      sShown.AddRange(Rows(f, "Select"))
                                                      f.buttOk.PerformClick()
                                                  End Sub, AddressOf ListShown), AddressOf frmMain.mnuFilePrintProductList.PerformClick)
        ' Print Product List shows the marks as Preview left them.
        Assert.That(sShown, [Is].EqualTo(New String() {CStr(LABEL_CHECKED), LABEL_X, LABEL_X}))
    End Sub
End Class
