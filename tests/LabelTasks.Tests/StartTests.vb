Imports System.IO
Imports System.Threading

<TestFixture, Apartment(ApartmentState.STA)>
Public Class StartTests

    ''' <summary>
    ''' Temporary folder made for each test, handed to the program as its application-data location;
    ''' the uses-left counter file lives here.
    ''' </summary>
    Private sDataPath As String

    <SetUp>
    Public Sub EmptyApplicationData()
        sDataPath = Path.Combine(Path.GetTempPath(), "lt-appdata-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDataPath)
        ' Points the program's application data at the new empty folder, so every test starts with
        ' no counter file, as on a fresh install.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sDataPath)
        ' Removes any HelpRequired file left in the program folder by an earlier start, so the
        ' help setting begins unset.
        File.Delete(sGetAppPath() & "HelpRequired")
    End Sub

    Private ReadOnly Property CounterFile As String
        Get
            Return Path.Combine(sDataPath, "SYSTEMMESSAGE01.DLL")
        End Get
    End Property

    ''' <summary>Starts Main in this process and returns what the screens showed, in order.</summary>
    Private Function StartAsUser(ByVal bFirstRun As Boolean, Optional ByVal bWantsHelp As Boolean = False) As List(Of String)
        Dim seen As New List(Of String)
        ' Main runs repeatedly in one process, so this global keeps its value from the previous
        ' start unless it is reset here.
        gl_bHelpOn = False ' as in a new process
        Using d As New DialogAnswerer()
            d.OnForm(Of frmDemo)(Sub(f)
                                     seen.Add("demo" & f.lblUsesLeft.Text)
                                     f.buttAgree.PerformClick()
                                 End Sub)
            If bFirstRun Then
                d.OnForm(Of frmWelcome)(Sub(f) seen.Add("welcome"))
                d.OnForm(Of frmCurrency)(Sub(f)
                                             seen.Add("currency")
                                             f.optEuro.Checked = True
                                             f.buttOK.PerformClick()
                                         End Sub)
                d.OnForm(Of frmStartHelp)(Sub(f)
                                              seen.Add("help")
                                              If bWantsHelp Then f.buttYes.PerformClick() Else f.buttNo.PerformClick()
                                          End Sub)
            End If
            d.OnForm(Of frmSplash)(Sub(f) seen.Add("splash"))
            d.OnForm(Of frmLabelTasks)(Sub(f)
                                           ' Handles queued window messages first, so the text and
                                           ' menus read below are those of the finished main
                                           ' window.
                                           Application.DoEvents()
                                           seen.Add(f.Text)
                                           ' Visible top-level menu captions with the "&"
                                           ' access-key markers removed, joined by commas, for
                                           ' example "File,Edit,Tools,Options,Help".
                                           seen.Add(String.Join(",", f.Menu.MenuItems.Cast(Of MenuItem)().Where(Function(m) m.Visible).Select(Function(m) m.Text.Replace("&", ""))))
                                           seen.Add("currency " & f.lblCurrency.Text)
                                           seen.Add("help " & f.buttHelpOff.Visible)
                                           f.Hide()
                                       End Sub, Function(f) f.ProductPicture.Visible)
            MainModule.Main(New String() {})
            ' Message texts come after the screen entries. This gives fixed positions: on a first
            ' run the window title is item 5 and the help state item 8; on later runs, which skip
            ' four screens, they are items 2 and 5.
            seen.AddRange(d.Messages)
        End Using
        Return seen
    End Function

    <Test>
    Public Sub FirstStartShowsTheFirstRunScreensAndTheMainWindowThenASecondStartCountsDown()
        Dim seen As List(Of String) = StartAsUser(True)
        ' The uses-left label text starts with a space. The first start already counts one
        ' session, so it shows 14 and writes 14 to the counter file.
        Assert.That(seen.Take(5), [Is].EqualTo(New String() {"demo 14", "welcome", "currency", "help", "splash"}))
        StringAssert.Contains("Label Tasks 1.3", seen(5))
        Assert.That(seen(6), [Is].EqualTo("File,Edit,Tools,Options,Help"))
        Assert.That(seen(7), [Is].EqualTo("currency €"))
        Assert.That(File.ReadAllText(CounterFile).Trim(), [Is].EqualTo("14"))
        ' The first start deletes the FirstTime file, which is why the second start goes straight
        ' from the demo screen to the splash screen.
        Assert.That(File.Exists(gl_sThisAppPath & "FirstTime"), [Is].False)

        seen = StartAsUser(False)
        Assert.That(seen.Take(2), [Is].EqualTo(New String() {"demo 13", "splash"}))
        Assert.That(seen(5), [Is].EqualTo("help False"))
        Assert.That(File.ReadAllText(CounterFile).Trim(), [Is].EqualTo("13"))
    End Sub

    <Test>
    Public Sub AFirstStartThatChoosesTheHelpNotesHasThemOnAgainAtTheNextStart()
        Assert.That(StartAsUser(True, True)(8), [Is].EqualTo("help True"))
        Assert.That(StartAsUser(False)(5), [Is].EqualTo("help True"))
    End Sub

    ''' <summary>Runs the program in its own process (Program.Main) and returns what it printed.</summary>
    Private Function StartInOwnProcess() As String
        ' Starts this test assembly under mono, whose entry point is Program.Main, so the
        ' program's End stops only that child process.
        Dim info As New ProcessStartInfo("mono", """" & GetType(StartTests).Assembly.Location & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        ' Shares this test's data folder, so the child reads the counter seeded below.
        info.EnvironmentVariables("XDG_CONFIG_HOME") = sDataPath
        Using p As Process = Process.Start(info)
            ' Reading all output before waiting keeps a full output pipe from stalling the child.
            Dim sOut As String = p.StandardOutput.ReadToEnd()
            Assert.That(p.WaitForExit(60000), [Is].True)
            Return sOut
        End Using
    End Function

    <Test>
    Public Sub TheStartWithOneUseLeftIsTheLastAndTheNextSaysTheEvaluationIsUsedUp()
        ' Leading space and CRLF check that the counter is read after trimming.
        File.WriteAllText(CounterFile, " 1" & vbCrLf)
        Dim sOut As String = StartInOwnProcess()
        StringAssert.Contains("USES LEFT: 0", sOut)
        StringAssert.Contains("MAIN WINDOW: ", sOut)
        Assert.That(File.ReadAllText(CounterFile).Trim(), [Is].EqualTo("0"))

        sOut = StartInOwnProcess()
        ' At 0 uses left the start refuses, naming the 15-session total, and ends before the main
        ' window opens or Program.Main can print ENDED.
        StringAssert.Contains("used up all 15 sessions", sOut)
        StringAssert.DoesNotContain("MAIN WINDOW", sOut)
        StringAssert.DoesNotContain("ENDED", sOut)
        Assert.That(File.ReadAllText(CounterFile).Trim(), [Is].EqualTo("0"))
    End Sub
End Class
