Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The print jobs: labels through LabelPrint.exe, label paper through PrintDocument.SpoolToPrinter
''' and the order form through frmPrintForm. Each job ends on the CUPS PDF printer; the tests read
''' the new PDFs' text (pdftotext) and page count (pdfinfo), matched by what they show.
''' </summary>
<TestFixture>
Public Class PrintingTests
    Inherits MainWindowTest

    ''' <summary>Types a label's details with its retail price, marked for printing, and presses Add.</summary>
    Private Sub AddMarkedLabel(ByVal sName As String, ByVal sPrice As String, ByVal sRSPrice As String, ByVal iType As Integer, ByVal sQuantity As String)
        ' The retail price and the print mark are set before AddLabel because AddLabel presses
        ' Add, which takes the fields as they are at that moment; the barcode stays empty.
        frmMain.checkSelectedForPrinting.Checked = True
        frmMain.txtRSPrice.Text = sRSPrice
        AddLabel(sName, sPrice, iType, "", sQuantity)
    End Sub

    ''' <summary>The folder cups-pdf writes this user's PDFs to (Out in its config).</summary>
    Private Shared Function PdfFolder() As String
        ' This is the fallback when the config has no Out line; its placeholders are filled in by
        ' the Replace calls on the return line.
        Dim sOut As String = "/var/spool/cups-pdf/${USER}"
        For Each sLine As String In File.ReadAllLines("/etc/cups/cups-pdf.conf")
            ' Substring(3) drops the word Out and Trim drops the gap, so "Out   ${HOME}/PDF" gives
            ' "${HOME}/PDF". The pattern needs whitespace after Out, so lines such as "#Out" or
            ' "Output" are skipped, and when several lines match, the last one wins.
            If Regex.IsMatch(sLine, "^Out\s") Then sOut = sLine.Substring(3).Trim()
        Next
        Return sOut.Replace("${HOME}", Environment.GetEnvironmentVariable("HOME")).Replace("${USER}", Environment.UserName)
    End Function

    ''' <summary>
    ''' Each call rereads the config through PdfFolder. A missing folder gives an empty set, so a
    ''' snapshot taken before any job still works as the "before" set.
    ''' </summary>
    Private Shared Function PdfFiles() As HashSet(Of String)
        Return New HashSet(Of String)(If(Directory.Exists(PdfFolder()), Directory.GetFiles(PdfFolder(), "*.pdf"), New String() {}))
    End Function

    ''' <summary>
    ''' Standard output is read to the end before WaitForExit, so a large text cannot fill the pipe
    ''' and stall the tool. A nonzero exit returns "", which matches no marker in the callers.
    ''' </summary>
    Private Shared Function Run(ByVal sExe As String, ByVal sArgs As String) As String
        Dim info As New ProcessStartInfo(sExe, sArgs) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Dim sOut As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return If(p.ExitCode = 0, sOut, "")
        End Using
    End Function

    ''' <summary>
    ''' Waits, at most iSeconds, for iCount finished PDFs not in before whose text holds sMarker, and
    ''' returns their paths (fewer when the time runs out).
    ''' </summary>
    Private Shared Function WaitForPdfs(ByVal before As HashSet(Of String), ByVal sMarker As String, ByVal iCount As Integer, Optional ByVal iSeconds As Integer = 90) As List(Of String)
        ' found only gains files that hold the marker; new files without it are read again on
        ' every pass.
        Dim found As New List(Of String)
        Dim dEnd As DateTime = DateTime.Now.AddSeconds(iSeconds)
        Do
            For Each sFile As String In PdfFiles()
                If before.Contains(sFile) OrElse found.Contains(sFile) Then Continue For
                ' Files written within the last two seconds are left for a later pass, so a PDF
                ' cups-pdf is still writing is not judged on partial text.
                If File.GetLastWriteTime(sFile) > DateTime.Now.AddSeconds(-2) Then Continue For
                If Run("pdftotext", """" & sFile & """ -").Contains(sMarker) Then found.Add(sFile)
            Next
            ' This returns as soon as iCount files are found, so extra matching PDFs are not
            ' looked for. Asking for more than a test expects makes it wait the full iSeconds to
            ' show that no further job appeared.
            If found.Count >= iCount OrElse DateTime.Now > dEnd Then Return found
            Thread.Sleep(500)
            ' Pumping messages keeps the test's UI thread serving the window and dialogs while it
            ' waits.
            Application.DoEvents()
        Loop
    End Function

    Private Shared Function PdfText(ByVal sFile As String) As String
        Return Run("pdftotext", """" & sFile & """ -")
    End Function

    Private Shared Function PdfPages(ByVal sFile As String) As Integer
        ' pdfinfo reports a line such as "Pages:          2", and the captured digits give 2.
        Return CInt(Regex.Match(Run("pdfinfo", """" & sFile & """"), "Pages:\s+(\d+)").Groups(1).Value)
    End Function

    Private Shared Function Count(ByVal sText As String, ByVal sWhat As String) As Integer
        ' Escape makes "£1.99" match a literal dot. Matches do not overlap, so the result is the
        ' number of times the label text appears.
        Return Regex.Matches(sText, Regex.Escape(sWhat)).Count
    End Function

    ''' <summary>Answers frmLabelTypePrint: notes each shown type's count, then prints type iType.</summary>
    Private Sub PrintType(ByVal d As DialogAnswerer, ByVal iType As Integer, ByVal shown As List(Of String))
        ' The condition waits until slot 4 exists and OK is visible. Only visible type options are
        ' recorded, each as its index and trimmed caption, such as "1:3  Labels". The click is
        ' posted with BeginInvoke so it runs after this handler returns.
        d.OnForm(Of frmLabelTypePrint)(Sub(f)
                                           For i As Integer = 1 To 4
                                               If f.optArray(i).Visible Then shown.Add(i & ":" & f.labArray(i).Text.Trim())
                                           Next
                                           f.optArray(iType).Checked = True
                                           f.BeginInvoke(New Action(AddressOf f.buttOK.PerformClick))
                                       End Sub, Function(f) f.optArray(4) IsNot Nothing AndAlso f.buttOK.Visible)
    End Sub

    ''' <summary>
    ''' Apple Juice (type 1, 3 copies) and Brown Bread (type 2, 1 copy) are marked, and Cheddar is
    ''' not. The type dialog therefore lists only 1:3 and 2:1, and printing type 1 yields only Apple
    ''' Juice.
    ''' </summary>
    <Test>
    Public Sub PrintLabelsPrintsEachMarkedLabelOfTheChosenTypeItsQuantityTimesInThatTypesLayout()
        NewList()
        AddMarkedLabel("Apple Juice", "1.25", "1.99", 1, "3")
        AddMarkedLabel("Brown Bread", "2", "2.49", 2, "1")
        AddLabel("Cheddar Cheese", "4", 1)
        Dim shown As New List(Of String)
        Dim before As HashSet(Of String) = PdfFiles()
        Using d As New DialogAnswerer()
            PrintType(d, 1, shown)
            frmMain.mnuFilePrintLabels.PerformClick()
            Assert.That(d.Messages, [Is].Empty)
        End Using
        Assert.That(shown, [Is].EqualTo(New String() {"1:3  Labels", "2:1  Labels"}))
        Dim pdfs As List(Of String) = WaitForPdfs(before, "Apple Juice", 1)
        Assert.That(pdfs.Count, [Is].EqualTo(1), "one PDF of the labels")
        Dim sText As String = PdfText(pdfs(0))
        ' Each copy carries the name, the retail price and the wholesale price once, so each of
        ' the three appears three times.
        Assert.That(Count(sText, "Apple Juice"), [Is].EqualTo(3))
        Assert.That(Count(sText, "£1.99"), [Is].EqualTo(3))
        Assert.That(Count(sText, "WS £1.25"), [Is].EqualTo(3))
        StringAssert.DoesNotContain("Brown Bread", sText)
        StringAssert.DoesNotContain("Cheddar", sText)
        ' Type 0 - Extra Large holds two labels a page.
        Assert.That(PdfPages(pdfs(0)), [Is].EqualTo(2))
        ' A label run leaves no LabelFile.tmp behind.
        Assert.That(File.Exists(gl_sThisAppPath & "LabelFile.tmp"), [Is].False)
    End Sub

    ''' <summary>
    ''' Eleven labels at 99 copies each give 1089, which triggers the warning. The answers are
    ''' queued in the order the dialogs appear: OK on the type dialog, Cancel on the warning, then
    ''' Cancel on the type dialog when it is shown again.
    ''' </summary>
    <Test>
    Public Sub OverAThousandLabelsWarnsAndCancelKeepsTheTypeDialogAndPrintsNothing()
        NewList()
        For i As Integer = 1 To 11
            AddMarkedLabel("Bulk Rice " & i, "0.50", "0.99", 4, "99")
        Next
        Dim before As HashSet(Of String) = PdfFiles()
        Using d As New DialogAnswerer()
            d.OnForm(Of frmLabelTypePrint)(Sub(f) f.BeginInvoke(New Action(AddressOf f.buttOK.PerformClick)), Function(f) f.buttOK.Visible)
            d.Press("Cancel")
            d.OnForm(Of frmLabelTypePrint)(Sub(f) f.buttCancel.PerformClick(), Function(f) f.buttOK.Visible)
            frmMain.butt_PrintLabels.PerformClick()
            ' Pending at zero shows that every queued answer was used, so the type dialog did come
            ' back after the warning.
            Assert.That(d.Pending, [Is].EqualTo(0))
            Assert.That(d.Messages.Count, [Is].EqualTo(1))
            StringAssert.StartsWith(" 1089 Labels is a lot to print", d.Messages(0))
        End Using
        ' The shorter 15-second wait is enough to show that no job started.
        Assert.That(WaitForPdfs(before, "Bulk Rice", 1, 15), [Is].Empty)
    End Sub

    ''' <summary>
    ''' Apple Juice is type 2 with 2 copies and Brown Bread is type 3 with 1 copy. With the default
    ''' style on and OK pressed with type 1, the dialog offers one entry, 1:3, covering all three
    ''' copies, and two labels a page give two pages.
    ''' </summary>
    <Test>
    Public Sub UseLabelDefaultPrintsEveryMarkedLabelInTheChosenTypeAndCancelPrintsByEachLabelsOwnType()
        NewList()
        AddMarkedLabel("Apple Juice", "1.25", "1.99", 2, "2")
        AddMarkedLabel("Brown Bread", "2", "2.49", 3, "1")
        frmMain.mnuOptionsUseLabelDefault.PerformClick()
        Assert.That(frmMain.mnuOptionsUseLabelDefault.Checked, [Is].True)

        Dim shown As New List(Of String)
        Dim before As HashSet(Of String) = PdfFiles()
        Using d As New DialogAnswerer()
            d.OnForm(Of frmDefaultLabelStyle)(Sub(f)
                                                  f.optType1.Checked = True
                                                  f.buttOK.PerformClick()
                                              End Sub)
            PrintType(d, 1, shown)
            frmMain.butt_PrintLabels.PerformClick()
            Assert.That(d.Messages, [Is].Empty)
        End Using
        Assert.That(shown, [Is].EqualTo(New String() {"1:3  Labels"}))
        Dim pdfs As List(Of String) = WaitForPdfs(before, "Brown Bread", 1)
        Assert.That(pdfs.Count, [Is].EqualTo(1), "one PDF of the labels in the default type")
        Dim sText As String = PdfText(pdfs(0))
        Assert.That(Count(sText, "Apple Juice"), [Is].EqualTo(2))
        Assert.That(Count(sText, "Brown Bread"), [Is].EqualTo(1))
        Assert.That(Count(sText, "£1.99"), [Is].EqualTo(2))
        StringAssert.Contains("£2.49", sText)
        Assert.That(PdfPages(pdfs(0)), [Is].EqualTo(2), "Extra Large: two labels a page")

        ' Both shown and the snapshot are reset so the first run's entries and PDF are not counted
        ' again.
        shown.Clear()
        before = PdfFiles()
        Using d As New DialogAnswerer()
            ' Cancelling the default style falls back to each label's own type, so both 2:2 and
            ' 3:1 are offered. Picking 3 prints Brown Bread alone.
            d.OnForm(Of frmDefaultLabelStyle)(Sub(f) f.buttCancel.PerformClick())
            PrintType(d, 3, shown)
            frmMain.butt_PrintLabels.PerformClick()
            Assert.That(d.Messages, [Is].Empty)
        End Using
        Assert.That(shown, [Is].EqualTo(New String() {"2:2  Labels", "3:1  Labels"}))
        pdfs = WaitForPdfs(before, "Brown Bread", 1)
        Assert.That(pdfs.Count, [Is].EqualTo(1), "one PDF of the labels of their own type")
        sText = PdfText(pdfs(0))
        Assert.That(Count(sText, "Brown Bread"), [Is].EqualTo(1))
        StringAssert.DoesNotContain("Apple Juice", sText)
    End Sub

    ''' <summary>
    ''' Option3 picks style 3, and "2" answers the page-count prompt. Each page comes out as its own
    ''' job, so two PDFs are awaited.
    ''' </summary>
    <Test>
    Public Sub PrintLabelPaperPrintsTheChosenStyleTheNumberOfPagesAskedAndRefusesZero()
        Dim before As HashSet(Of String) = PdfFiles()
        Using d As New DialogAnswerer()
            d.OnForm(Of frmLabelPaperSelection)(Sub(f)
                                                    f.Option3.Checked = True
                                                    f.BeginInvoke(New Action(AddressOf f.buttOK.PerformClick))
                                                End Sub, Function(f) f.buttOK.Visible)
            d.Type("2")
            frmMain.mnuOptionsPrintLabelPaper.PerformClick()
            Assert.That(d.Messages, [Is].Empty)
        End Using
        Dim pdfs As List(Of String) = WaitForPdfs(before, "LABEL PAPER", 2)
        Assert.That(pdfs.Count, [Is].EqualTo(2), "two pages, each its own job")
        For Each sFile As String In pdfs
            StringAssert.Contains("STYLE 3: Type 3 - Small", PdfText(sFile))
        Next

        before = PdfFiles()
        Using d As New DialogAnswerer()
            d.OnForm(Of frmLabelPaperSelection)(Sub(f) f.BeginInvoke(New Action(AddressOf f.buttOK.PerformClick)), Function(f) f.buttOK.Visible)
            ' "0" is refused with the range message, OK dismisses it, and the selection dialog is
            ' shown again and then cancelled.
            d.Type("0").Press("OK")
            d.OnForm(Of frmLabelPaperSelection)(Sub(f) f.buttCancel.PerformClick())
            frmMain.mnuOptionsPrintLabelPaper.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo(New String() {"Only numbers between 1 and 1000 are valid for pages to print!"}))
        End Using
        Assert.That(WaitForPdfs(before, "LABEL PAPER", 1, 15), [Is].Empty)
    End Sub

    ''' <summary>
    ''' Printing asks for confirmation. The first press answers No and the second answers Yes, and
    ''' Close ends the help window.
    ''' </summary>
    <Test>
    Public Sub ImportHelpPrintPrintsImportHelpDocAfterYesAndNothingAfterNo()
        Dim before As HashSet(Of String) = PdfFiles()
        Using d As New DialogAnswerer()
            d.OnForm(Of frmRtfHelpGuide)(Sub(f) f.BeginInvoke(New Action(AddressOf f.buttPrint.PerformClick)), Function(f) f.buttPrint.Visible)
            d.Press("No")
            d.OnForm(Of frmRtfHelpGuide)(Sub(f) f.BeginInvoke(New Action(AddressOf f.buttPrint.PerformClick)))
            d.Press("Yes")
            d.OnForm(Of frmRtfHelpGuide)(Sub(f) f.butt_Close.PerformClick())
            frmMain.mnuHelpImportExport.PerformClick()
            Assert.That(d.Pending, [Is].EqualTo(0))
            Assert.That(d.Messages, [Is].EqualTo(New String() {"About to print this help document."}))
        End Using
        ' Waiting for two PDFs but expecting one uses the full 20 seconds to show that the No
        ' press printed nothing.
        Assert.That(WaitForPdfs(before, "IMPORTING LABELS FROM A CSV FILE", 2, 20).Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub OrderFormPrintsPortraitWithTheProductionSerialNumberAndLeavesOrderFormTxtAlone()
        ' A random seven-digit serial makes the marker match only the PDF from this run.
        gl_sProductionSerialNumber = New Random().Next(1000000, 9999999).ToString()
        Dim before As HashSet(Of String) = PdfFiles()
        Using d As New DialogAnswerer()
            d.OnForm(Of frmOrderDetails)(Sub(f) f.BeginInvoke(New Action(AddressOf f.Button1.PerformClick)), Function(f) f.Button1.Visible)
            d.OnForm(Of frmPrintForm)(Sub(f) f.buttOK.PerformClick(), Function(f) f.buttOK.Visible)
            d.OnForm(Of frmOrderDetails)(Sub(f) f.buttOK.PerformClick())
            frmMain.mnuHelpOrderRegisteredVersion.PerformClick()
            Assert.That(d.Messages, [Is].Empty)
        End Using
        Dim pdfs As List(Of String) = WaitForPdfs(before, "Production Serial # " & gl_sProductionSerialNumber, 1)
        Assert.That(pdfs.Count, [Is].EqualTo(1), "one PDF of the order form")
        StringAssert.Contains("POSTAL ORDER FORM", PdfText(pdfs(0)))
        ' pdfinfo reports width before height, for example "595 x 842". Val reads the decimals,
        ' and a width smaller than the height means portrait.
        Dim size As Match = Regex.Match(Run("pdfinfo", """" & pdfs(0) & """"), "Page size:\s+([\d.]+) x ([\d.]+)")
        Assert.That(Val(size.Groups(1).Value), [Is].LessThan(Val(size.Groups(2).Value)), "portrait")
        ' The serial goes onto the printed form only; OrderForm.txt stays free of it, and no
        ' OrderForm.tmp is left behind.
        StringAssert.DoesNotContain("Serial #", File.ReadAllText(gl_sThisAppPath & "OrderForm.txt"))
        Assert.That(File.Exists(gl_sThisAppPath & "OrderForm.tmp"), [Is].False)
    End Sub
End Class
