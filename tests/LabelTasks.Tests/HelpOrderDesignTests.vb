Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The Help and Design menus and the evaluation screen's buttons: interactive help, the help
''' documents, About, ordering a registered version by e-mail (through the mail server stand-in)
''' and launching Label Design.
''' </summary>
<TestFixture>
Public Class HelpOrderDesignTests
    Inherits MainWindowTest

    ''' <summary>Runs an action after the current timer tick, for actions that open a modal form.</summary>
    Private Shared Sub Later(ByVal f As Form, ByVal action As Action)
        ' BeginInvoke posts the action to the form's message queue, so it runs only after the
        ' current DialogAnswerer tick has returned. The tick removes an answer from the queue only
        ' after the answer returns True, so an action that blocked inside a newly opened modal
        ' form would leave that same answer at the head of the queue for the next tick.
        f.BeginInvoke(action)
    End Sub

    ''' <summary>Raises a control's protected On... method, as the pointer or a link click does.</summary>
    Private Shared Sub Raise(ByVal o As Object, ByVal sMethod As String, ByVal e As EventArgs)
        ' The lookup wants a method whose single parameter type is exactly e's runtime type. For
        ' example, EventArgs.Empty finds OnMouseHover(EventArgs). If no such method exists,
        ' GetMethod gives Nothing and the Invoke call throws.
        o.GetType().GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing).Invoke(o, New Object() {e})
    End Sub

    ''' <summary>
    ''' Acts as a click on the label's first link, so the label must have at least one entry in
    ''' Links.
    ''' </summary>
    Private Shared Sub ClickLink(ByVal link As LinkLabel)
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    ''' <summary>
    ''' True only when both help panels and the Help Off button are visible and the menu item is
    ''' checked. And evaluates all four parts, which costs nothing here.
    ''' </summary>
    Private Function HelpShown() As Boolean
        Return frmMain.help00.Visible And frmMain.help01.Visible And frmMain.buttHelpOff.Visible And frmMain.mnuHelpInterractiveHelp.Checked
    End Function

    <Test>
    Public Sub InteractiveHelpFollowsThePointerUntilHelpOffAndMenuTogglesIt()
        ' The first click turns interactive help on. The test then checks the panels, the menu
        ' tick and the global flag together.
        frmMain.mnuHelpInterractiveHelp.PerformClick()
        Assert.That(HelpShown() And gl_bHelpOn, [Is].True)
        ' A hover over a field fills the help panel with that field's title. Raise calls the
        ' protected handler, because PerformClick-style helpers don't exist for hovers.
        Raise(frmMain.txtProductName, "OnMouseHover", EventArgs.Empty)
        Assert.That(frmMain.Help11.Visible, [Is].True)
        Assert.That(frmMain.lblHelpTitle.Text, [Is].EqualTo("Product Name"))
        ' Selecting a menu item, not only hovering over a control, also drives the help: the title
        ' becomes the item's own text.
        frmMain.mnuFileOpen.PerformSelect()
        Assert.That(frmMain.lblHelpTitle.Text, [Is].EqualTo(frmMain.mnuFileOpen.Text))
        StringAssert.Contains("previously created label file", frmMain.lblHelpContext.Text)

        ' Help Off must undo everything the menu turned on. The Or chain is False only when every
        ' flag and panel is off.
        frmMain.buttHelpOff.PerformClick()
        Assert.That(frmMain.help00.Visible Or frmMain.help01.Visible Or frmMain.buttHelpOff.Visible Or frmMain.Help11.Visible Or frmMain.mnuHelpInterractiveHelp.Checked Or gl_bHelpOn, [Is].False)
        ' After help is off, hovering must no longer open the context panel.
        Raise(frmMain.txtPrice, "OnMouseHover", EventArgs.Empty)
        Assert.That(frmMain.Help11.Visible, [Is].False)

        ' The menu item works as a toggle. One click turns help on, as a MouseEnter on the type
        ' box shows, and the next click turns it off again.
        frmMain.mnuHelpInterractiveHelp.PerformClick()
        Raise(frmMain.ComboType, "OnMouseEnter", EventArgs.Empty)
        Assert.That(frmMain.lblHelpTitle.Text, [Is].EqualTo("Label Type"))
        frmMain.mnuHelpInterractiveHelp.PerformClick()
        Assert.That(frmMain.help00.Visible Or frmMain.buttHelpOff.Visible Or frmMain.Help11.Visible Or gl_bHelpOn, [Is].False)
    End Sub

    <Test>
    Public Sub WithAFileOpenTheHelpIntroductionShowsOnlyOnce()
        ' The introduction rule is tested with a list open; NewList comes from MainWindowTest.
        NewList()
        Dim iIntros As Integer = 0
        Using d As New DialogAnswerer()
            d.OnForm(Of frmHelpIntro)(Sub(f)
                                          iIntros += 1
                                          f.buttContinue.PerformClick()
                                      End Sub)
            ' Three clicks switch help on, off and on again. The introduction form is answered
            ' only once, and after an odd number of clicks help must be showing.
            frmMain.mnuHelpInterractiveHelp.PerformClick()
            frmMain.mnuHelpInterractiveHelp.PerformClick()
            frmMain.mnuHelpInterractiveHelp.PerformClick()
            Assert.That(iIntros, [Is].EqualTo(1))
            Assert.That(HelpShown(), [Is].True)
            ' An empty list also means the answerer closed no unexpected dialog.
            Assert.That(d.Messages, [Is].Empty)
        End Using
    End Sub

    <Test>
    Public Sub DescriptionLicenceAndOrderingInfoShowTheirDocuments()
        Dim seen As New List(Of String)
        Using d As New DialogAnswerer()
            ' The ready check holds the answer until the rich text has loaded, so the captured
            ' text is never empty. Answers run strictly in queue order, so these four must match
            ' the order of the clicks below: description, licence, ordering info from the
            ' evaluation screen, then ordering info from the Help menu.
            d.OnForm(Of frmRtfHelpGuide)(Sub(f)
                                             seen.Add(f.Text & ": " & f.rtfHelpDocument.Text)
                                             f.butt_Close.PerformClick()
                                         End Sub, Function(f) f.rtfHelpDocument.Text.Length > 0)
            d.OnForm(Of frmEvaluationLicence)(Sub(f)
                                                  seen.Add(f.rtfEvaluationLicenceTextBox.Text)
                                                  f.buttOK.PerformClick()
                                              End Sub)
            d.OnForm(Of frmOrderDetails)(Sub(f)
                                             seen.Add(f.rtfOrderDetailsTextBox.Text)
                                             f.buttOK.PerformClick()
                                         End Sub)
            d.OnForm(Of frmOrderDetails)(Sub(f)
                                             seen.Add(f.rtfOrderDetailsTextBox.Text)
                                             f.buttOK.PerformClick()
                                         End Sub)
            frmMain.mnuHelpLabelTasksDescription.PerformClick()
            ' Using disposes the evaluation screen once both of its buttons have been tried.
            Using frmEvaluation As New frmDemo()
                frmEvaluation.Show()
                frmEvaluation.buttViewEvaluationLicence.PerformClick()
                frmEvaluation.buttOrderingInfo.PerformClick()
            End Using
            frmMain.mnuHelpOrderRegisteredVersion.PerformClick()
            ' Zero pending means each of the four clicks really opened its form.
            Assert.That(d.Pending, [Is].EqualTo(0))
            ' A registered copy has nothing to order: the menu item opens nothing.
            gl_bIsDemo = False
            ' With gl_bIsDemo False the same menu item must open nothing. DoEvents lets any posted
            ' Show run before the form list is checked.
            frmMain.mnuHelpOrderRegisteredVersion.PerformClick()
            Application.DoEvents()
            Assert.That(Application.OpenForms.OfType(Of frmOrderDetails)().Any(), [Is].False)
            Assert.That(d.Messages, [Is].Empty)
        End Using
        ' Both routes to the ordering info must show the same document, so seen(3) is compared
        ' with seen(2).
        Assert.That(seen.Count, [Is].EqualTo(4))
        StringAssert.StartsWith("Introduction: Label Tasks 1.3", seen(0))
        StringAssert.Contains("started 15 times", seen(1))
        StringAssert.Contains("11 to 29 licences ...... 85 each", seen(2))
        Assert.That(seen(3), [Is].EqualTo(seen(2)))
    End Sub

    <Test>
    Public Sub AboutShowsVersionProductionSerialAndDemoWording()
        ' A fixed production serial lets the About form's label be compared exactly.
        gl_sProductionSerialNumber = "0000000"
        Dim seen As New List(Of String)
        Using d As New DialogAnswerer()
            d.OnForm(Of frmAboutForm)(Sub(f)
                                          seen.AddRange({f.lblVersion.Text, f.lblProductionSerialNumber.Text, f.lblSerialNumber.Text, f.lblLicencedTo.Text, f.Label8.Text})
                                          f.buttOK.PerformClick()
                                      End Sub)
            frmMain.mnuHelpAbout.PerformClick()
        End Using
        ' The first four labels are compared exactly; the fifth, the demo wording, only has to
        ' mention the use count.
        Assert.That(seen.Take(4), [Is].EqualTo(New String() {"Label Tasks 1.3", "0000000", "**UNREGISTERED DEMO**", "**DEMO USER**"}))
        StringAssert.Contains("15 Uses", seen(4))
    End Sub

    ' ---- Ordering a registered version by e-mail ----

    Private ReadOnly Property OrderFile As String
        Get
            ' gl_sThisAppPath is joined without a separator, so it must already end with one.
            Return gl_sThisAppPath & "EOrder.txt"
        End Get
    End Property

    ''' <summary>
    ''' Help > Order Registered Version, then the e-order link, the connection notice and the order
    ''' form, on which fillIn acts; the answers for what follows are queued by the caller.
    ''' </summary>
    Private Sub OrderByEMail(ByVal d As DialogAnswerer, ByVal fillIn As Action(Of frmEOrderForm))
        ' The ordering-info window's e-order link is clicked through Later, because the link opens
        ' further modal forms. The connection notice is confirmed, and fillIn runs later on the
        ' order form. Answers for the print question and the sent notice must be queued after
        ' these three.
        d.OnForm(Of frmOrderDetails)(Sub(f) Later(f, Sub() ClickLink(f.LinkLabel1)))
        d.OnForm(Of frmCheckNetConnect)(Sub(f) f.okButt.PerformClick())
        d.OnForm(Of frmEOrderForm)(Sub(f) Later(f, Sub() fillIn(f)))
    End Sub

    ''' <summary>
    ''' Fills every field the order form checks before it accepts an order. Payment index 1 appears
    ''' in the attached order as "Payment By  : CHEQUE".
    ''' </summary>
    Private Shared Sub FillPostalDetails(ByVal f As frmEOrderForm)
        f.txtName.Text = "Mary Byrne"
        f.txtCompany.Text = "Byrne Foods"
        f.txtAddress1.Text = "1 Main Street"
        f.txtCity.Text = "Galway"
        f.txtCountry.Text = "Ireland"
        f.txtEMail.Text = "mary@byrne.example"
        f.optionPaymentMethod.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Enter in a box, as the message loop hands it on: first to the form's keys (where an accept
    ''' button would take it), then to the box's own KeyPress; returns the box that has the focus then.
    ''' </summary>
    Private Shared Function PressEnter(ByVal box As TextBox) As String
        ' Builds the Windows message for the Return key on the box's handle, the message
        ' PreProcessMessage receives from the loop.
        Dim msg As Message = Message.Create(box.Handle, &H100, New IntPtr(Keys.Return), IntPtr.Zero)
        ' PreProcessMessage returns True when the form used the key, for example to move the
        ' focus. Only otherwise is the box's own KeyPress raised with the Enter character.
        If Not box.PreProcessMessage(msg) Then Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        ' The name of the focused control shows where Enter moved to. For example, Enter in
        ' txtName is expected to leave txtCompany active.
        Return box.FindForm().ActiveControl.Name
    End Function

    Private Shared Function Prices(ByVal f As frmEOrderForm) As String
        ' Quantity, price each, cost, VAT and total joined with spaces. Only the price each is
        ' trimmed, because it carries padding. For 12 licences at 85: "12 85 1020 214.2 1234.2",
        ' where 214.2 is 21% of 1020.
        Return String.Join(" ", {f.txtQuantity.Text, f.txtAtEach.Text.Trim(), f.txtCost.Text, f.txtVAT.Text, f.txtTotal.Text})
    End Function

    Private Shared Function Pdfs() As String()
        ' A missing folder gives an empty list, so PrintedSince keeps waiting and then returns
        ' False instead of throwing.
        Return If(Directory.Exists("/root/PDF"), Directory.GetFiles("/root/PDF", "*.pdf"), New String() {})
    End Function

    ''' <summary>Waits for a new PDF in the printer's folder whose text holds sText.</summary>
    Private Shared Function PrintedSince(ByVal sBefore() As String, ByVal sText As String) As Boolean
        ' 60 rounds with a 500 ms pause make about 30 seconds of waiting for the printed copy.
        For iWait As Integer = 1 To 60
            ' Except drops every PDF that existed before the order, so an older print can't match.
            ' pdftotext with "-" writes the text to standard output.
            For Each sPdf As String In Pdfs().Except(sBefore)
                Dim info As New ProcessStartInfo("pdftotext", """" & sPdf & """ -")
                info.UseShellExecute = False
                info.RedirectStandardOutput = True
                Using p As Process = Process.Start(info)
                    ' A PDF still being written may not hold the text yet. That file is read again
                    ' on the next round.
                    If p.StandardOutput.ReadToEnd().Contains(sText) Then Return True
                End Using
            Next
            Thread.Sleep(500)
        Next
        Return False
    End Function

    ''' <summary>The text of the EOrder.txt attached to a stored mail.</summary>
    Private Shared Function AttachedOrder(ByVal sMail As String) As String
        ' The search starts at the first "EOrder.txt", so the blank line found is the one that
        ' ends that attachment's part headers. If the name is absent, IndexOf gives -1 and the
        ' second IndexOf throws.
        Dim iPart As Integer = sMail.IndexOf(vbCrLf & vbCrLf, sMail.IndexOf("EOrder.txt"))
        ' The body runs up to the next "--", where the part boundary starts. It is read as Base64
        ' once the line breaks are removed, then decoded as UTF-8.
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(sMail.Substring(iPart).Split(New String() {"--"}, StringSplitOptions.None)(0).Replace(vbCrLf, "")))
    End Function

    ''' <summary>Starts the mail server stand-in, storing mail in sMailPath, once it listens.</summary>
    Private Shared Function StartMailServer(ByVal sMailPath As String) As Process
        ' The server is run under mono with port 2525 and the folder where it stores each received
        ' mail.
        Dim info As New ProcessStartInfo("mono", """" & gl_sThisAppPath & "MailServer/MailServer.exe"" 2525 """ & sMailPath & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        StartMailServer = Process.Start(info)
        ' ReadLine blocks until the server writes its first line of output, so the test sends no
        ' mail before the server is ready.
        StartMailServer.StandardOutput.ReadLine()
    End Function

    <Test>
    Public Sub MailLetsGoOfTheAttachedFileOnceSent()
        ' Kill in Finally stops the server even when an assert fails; Using then disposes the
        ' Process object.
        Using server As Process = StartMailServer(sWorkPath & "mail")
            Try
                ' The file is rewritten right after beginMail returns True. If the mailer still
                ' held EOrder.txt open, this second WriteAllText would throw and fail the test.
                File.WriteAllText(OrderFile, "first order")
                Assert.That(New autoMailer().beginMail("orders@vendor.example", "Order", OrderFile, ""), [Is].True)
                ' The next order rewrites the same file at once.
                File.WriteAllText(OrderFile, "second order")
            Finally
                server.Kill()
            End Try
        End Using
    End Sub

    <Test>
    Public Sub TwoOrdersInOneRunAreEachMailedAndTheSiteLicenceOrderIsPrinted()
        ' The PDF list is taken before any order, so only prints made by this test count. A
        ' leftover EOrder.txt is removed first.
        Dim sMailPath As String = sWorkPath & "mail"
        Dim seen As New List(Of String)
        Dim sPdfs() As String = Pdfs()
        If File.Exists(OrderFile) Then File.Delete(OrderFile)
        Using server As Process = StartMailServer(sMailPath)
            Try
                Using d As New DialogAnswerer()
                    ' The first order, from the evaluation screen, is not printed.
                    OrderByEMail(d, Sub(f)
                                        FillPostalDetails(f)
                                        f.butt_OK.PerformClick()
                                    End Sub)
                    ' No answers the print question for the first order, so only the second order
                    ' is printed.
                    d.Press("No")
                    d.OnForm(Of frmOrderSent)(Sub(f)
                                                  seen.Add("sent")
                                                  f.okButt.PerformClick()
                                              End Sub)
                    OrderByEMail(d, Sub(f)
                                        ' The multiple-licence quantity is set before the postal
                                        ' details. The prices are recorded before OK is pressed.
                                        f.optionMultiple.Checked = True
                                        f.txtQuantity.Text = "12"
                                        FillPostalDetails(f)
                                        seen.Add(Prices(f))
                                        f.butt_OK.PerformClick()
                                    End Sub)
                    ' Yes to the print question brings up the print form, which is confirmed
                    ' before the sent notice.
                    d.Press("Yes")
                    d.OnForm(Of frmPrintForm)(Sub(f) f.buttOK.PerformClick())
                    d.OnForm(Of frmOrderSent)(Sub(f)
                                                  seen.Add("sent")
                                                  f.okButt.PerformClick()
                                              End Sub)
                    ' The first order starts from the evaluation screen, the second from Help >
                    ' Order Registered Version, both in one run.
                    Using frmEvaluation As New frmDemo()
                        frmEvaluation.Show()
                        frmEvaluation.buttOrderingInfo.PerformClick()
                    End Using
                    frmMain.mnuHelpOrderRegisteredVersion.PerformClick()
                    Assert.That(d.Pending, [Is].EqualTo(0))
                    ' The print question appears twice, but Messages keeps each text only once, so
                    ' a single entry is expected.
                    Assert.That(d.Messages, [Is].EqualTo(New String() {"About to submit your order via E-Mail, this may take several seconds - do you wish to print a copy of this order for your own records?"}))
                End Using
            Finally
                server.Kill()
            End Try
        End Using
        Assert.That(seen, [Is].EqualTo(New String() {"sent", "12 85 1020 214.2 1234.2", "sent"}))
        ' The mails are sorted by file name, with the single-licence order expected first. Its
        ' total is 119.79, that is 99 plus 20.79 VAT.
        Dim sMails() As String = Directory.GetFiles(sMailPath, "*.eml").OrderBy(Function(sName) sName).ToArray()
        Assert.That(sMails.Length, [Is].EqualTo(2))
        StringAssert.Contains("orders@vendor.example", File.ReadAllText(sMails(1)))
        StringAssert.Contains("Total    = EURO 119.79", AttachedOrder(File.ReadAllText(sMails(0))))
        ' The order file was deleted after printing; its text travels in the attachment.
        Dim sAttached As String = AttachedOrder(File.ReadAllText(sMails(1)))
        StringAssert.Contains("Quantity =      12", sAttached)
        StringAssert.Contains("Total    = EURO 1234.2", sAttached)
        StringAssert.Contains("Country     : Ireland", sAttached)
        StringAssert.Contains("Payment By  : CHEQUE", sAttached)
        StringAssert.Contains("PC Op.System: I DON'T KNOW", sAttached)
        ' Only the site-licence order, the one answered Yes, is looked for among the new PDFs.
        Assert.That(PrintedSince(sPdfs, "EURO 1234.2"), [Is].True, "no printed copy in /root/PDF")
    End Sub

    <Test>
    Public Sub OrderFormPricesTheScaleMovesOnWithEnterAndRefusesMissingCountryPaymentOrEMail()
        Dim seen As New List(Of String)
        If File.Exists(OrderFile) Then File.Delete(OrderFile)
        Using d As New DialogAnswerer()
            OrderByEMail(d, Sub(f)
                                ' The default order is one licence at 99, with 20.79 VAT (21%) and
                                ' a total of 119.79.
                                seen.Add(Prices(f))
                                ' Showing the site-licence price group disables OK, and closing
                                ' the group enables it again: "True False", then "False True".
                                f.butt_groupDisplay.PerformClick()
                                seen.Add(f.groupSiteLicenceCosts.Visible & " " & f.butt_OK.Enabled)
                                f.groupOK.PerformClick()
                                seen.Add(f.groupSiteLicenceCosts.Visible & " " & f.butt_OK.Enabled)
                                ' Ticking multiple licences clears the quantity, so the joined
                                ' prices start with a space and the rest read 0.
                                f.optionMultiple.Checked = True
                                seen.Add(Prices(f))
                                ' Each pair of quantities sits either side of a price band edge.
                                ' For example, 10 is priced at 90 and 11 at 85, 29 at 85 and 30 at
                                ' 80.
                                For Each sQuantity As String In {"5", "6", "10", "11", "29", "30", "50", "51", "100", "101"}
                                    f.txtQuantity.Text = sQuantity
                                    seen.Add(f.txtAtEach.Text.Trim())
                                Next
                                ' Letters are refused: the box ends empty and "Numbers Only Here!"
                                ' appears, answered by the first queued OK.
                                f.txtQuantity.Text = "abc"
                                seen.Add("[" & f.txtQuantity.Text & "]")
                                f.txtQuantity.Text = "2"
                                FillPostalDetails(f)
                                ' Enter in each of the first three boxes must move on to the next
                                ' box instead of pressing OK.
                                seen.Add(String.Join(",", {f.txtName, f.txtCompany, f.txtAddress1}.Select(AddressOf PressEnter)))
                                ' Missing country, no payment choice, an address without "@" and
                                ' an empty address are each refused with a message. The form stays
                                ' open after every refusal.
                                f.txtCountry.Text = ""
                                f.butt_OK.PerformClick()
                                f.txtCountry.Text = "Ireland"
                                f.optionPaymentMethod.SelectedIndex = -1
                                f.butt_OK.PerformClick()
                                f.optionPaymentMethod.SelectedIndex = 1
                                f.txtEMail.Text = "mary.byrne.example"
                                f.butt_OK.PerformClick()
                                f.txtEMail.Text = ""
                                f.butt_OK.PerformClick()
                                seen.Add(f.Visible.ToString())
                                f.butt_Cancel.PerformClick()
                            End Sub)
            ' One OK for each of the five message boxes: the numbers-only message and the four
            ' refusals.
            d.Press("OK").Press("OK").Press("OK").Press("OK").Press("OK")
            frmMain.mnuHelpOrderRegisteredVersion.PerformClick()
            Assert.That(d.Pending, [Is].EqualTo(0))
            Assert.That(d.Messages, [Is].EqualTo(New String() {"Numbers Only Here!", "You Must Enter A Country", "You must select a method of payment!",
                                                                "You Must Enter A Valid E-Mail Address e.g. Someone@SomeOrganisation.com", "You Must Enter An E-Mail Address"}))
        End Using
        Assert.That(seen, [Is].EqualTo(New String() {"1 99 99 20.79 119.79", "True False", "False True", " 0 0 0 0",
                                                      "95", "90", "90", "85", "85", "80", "80", "75", "75", "70", "[]", "txtCompany,txtAddress1,txtAddress2", "True"}))
        ' The order was cancelled after every refusal, so no order file may exist.
        Assert.That(File.Exists(OrderFile), [Is].False)
    End Sub

    <Test>
    Public Sub WithoutAMailServerTheOrderSaysEMailIsNotSetUp()
        If File.Exists(OrderFile) Then File.Delete(OrderFile)
        ' Nothing printed in this session: the order window deletes only a printed file.
        gl_sPrintFile = Nothing
        Using d As New DialogAnswerer()
            ' No mail server is started here, so sending must fail. No answers the print question,
            ' and OK answers the message that e-mail isn't set up.
            OrderByEMail(d, Sub(f)
                                FillPostalDetails(f)
                                f.butt_OK.PerformClick()
                            End Sub)
            d.Press("No").Press("OK")
            frmMain.mnuHelpOrderRegisteredVersion.PerformClick()
            Assert.That(d.Pending, [Is].EqualTo(0))
            Assert.That(d.Messages.Last(), [Does].StartWith("Sorry, but you need to have your E-Mail system installed and set up"))
        End Using
        ' The unsent order stays on disk with quantity 1, because nothing was printed and the
        ' window deletes only a printed file.
        StringAssert.Contains("Quantity =      1", File.ReadAllText(OrderFile))
        Assert.That(Application.OpenForms.OfType(Of frmEOrderForm)().Any(), [Is].False)
    End Sub

    ' ---- Design > Design Labels ----

    Private Sub ReopenMainWindow()
        ' A fresh main window reads its startup state again. DoEvents lets its load run before the
        ' test looks at the menus.
        frmMain.Dispose()
        frmMain = New frmLabelTasks()
        frmMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>The process ids of this process's children whose command line names sName.</summary>
    Private Shared Function ChildrenRunning(ByVal sName As String) As List(Of Integer)
        Dim lIds As New List(Of Integer)
        ' Matches the exact "PPid:" line of /proc/<id>/status, so only direct children of this
        ' test process count.
        Dim sParent As String = "PPid:" & vbTab & Process.GetCurrentProcess().Id
        For Each sDir As String In Directory.GetDirectories("/proc")
            Try
                ' A process can end between the directory listing and the reads, so any failure
                ' just skips that entry.
                If File.ReadAllLines(sDir & "/status").Contains(sParent) AndAlso File.ReadAllText(sDir & "/cmdline").Contains(sName) Then lIds.Add(CInt(Path.GetFileName(sDir)))
            Catch
            End Try
        Next
        Return lIds
    End Function

    <Test>
    Public Sub RegisteredLabelDesignShowsTheDesignMenuWhichRunsItAndWaitsForIt()
        ' Before registration the Design menu is hidden. The script is run on the application
        ' folder, and the window is reopened so that it reads the registration.
        Assert.That(frmMain.mnuDesign.Visible, [Is].False)
        Dim info As New ProcessStartInfo("sh", """" & Path.GetFullPath(gl_sThisAppPath & "../../../../../stubs/register-labeldesign.sh") & """ """ & gl_sThisAppPath & """")
        info.UseShellExecute = False
        Process.Start(info).WaitForExit()
        ReopenMainWindow()
        Assert.That(frmMain.mnuDesign.Visible, [Is].True)

        Dim bSeenRunning As Boolean = False
        ' Polls every 200 ms, up to 150 times (about 30 seconds). Once Label Design is found, it
        ' lets it run 2 seconds, marks it seen and kills the first match so the blocked click can
        ' return.
        Dim closer As New Thread(Sub()
                                     For iTry As Integer = 1 To 150
                                         Dim lIds As List(Of Integer) = ChildrenRunning("LabelDesign.exe")
                                         If lIds.Count > 0 Then
                                             Thread.Sleep(2000)
                                             bSeenRunning = True
                                             Process.GetProcessById(lIds(0)).Kill()
                                             Exit For
                                         End If
                                         Thread.Sleep(200)
                                     Next
                                 End Sub)
        closer.Start()
        ' The click runs on the test thread and returns only after the killed process has ended.
        ' Join then waits for the polling thread.
        frmMain.mnuDesignLabels.PerformClick()
        ' Design Labels returns only once Label Design has ended.
        Assert.That(bSeenRunning, [Is].True)
        closer.Join()
    End Sub

    <Test>
    Public Sub DesignLabelsSaysSoWhenLabelDesignIsNoLongerThere()
        ' Points AppPath at a "gone/" folder that doesn't exist, so LabelDesign.exe can't be found
        ' there after the reopen.
        File.WriteAllText(sWorkPath & "SYSTEMMESSAGE02.DLL", "AppPath=" & sWorkPath & "gone/" & vbCrLf & "LabelTasksPath=" & gl_sThisAppPath & vbCrLf)
        ReopenMainWindow()
        Using d As New DialogAnswerer()
            d.Press("OK")
            frmMain.mnuDesignLabels.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo(New String() {"The file LabelDesign.exe could not be found, Label Design not available. Try reinstalling Label Design"}))
        End Using
    End Sub
End Class
