' Holds the label application's shared global state and runs its start-up sequence. Main sets the
' product and path globals, checks that the required files sit beside the executable, and copies
' the barcode fonts into the system font folder. It then checks a usage count or a registration
' file, shows the first-run dialogs and a splash, creates the label folders, and pumps messages
' until the main form is hidden. Forms and other code read and write the Public fields. Paths are
' built by appending names to gl_sThisAppPath, which ends in a separator. The helpers test for
' files and folders, find external programs by running drive-wide batch searches, and read the
' currency symbol from a template.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports System.Reflection
Module MainModule

    Public gl_WHITE_SPACE As String = " " ' rather than Chr$(0)

    ''' <summary>
    ''' WaitEvent sets this True and then loops until it becomes False. Nothing in this module
    ''' clears it, so other code must reset it while the loop runs, or WaitEvent never returns.
    ''' </summary>
    Public gl_bWaiting As Boolean = False ' global timer flag

    ' ------------- TEMP STORE ARRAY DEFS --------------------
    Public SAVE_OP As Long = 1
    Public LOAD_OP As Long = 2
    Public CLEAR_OP As Long = 3
    Public MASTER_FILE As Long = 4
    Public LABEL_FILE As Long = 5
    Public UNIT_FILE As Long = 6
    Public TYPE_FILE As Long = 7
    Public SETTINGS_FILE As Long = 8
    ''' <summary>
    ''' VB array bounds are upper bounds, so (12, 1) gives indexes 0..12 by 0..1, which is 26
    ''' strings.
    ''' </summary>
    Public gl_sTempStoreArray(12, 1) As String

    ' ------------- APPLICATION STATE DEFS --------------------
    Public EV_INITIALISE As Long = 1
    Public EV_VALIDATE_ENTRY0 As Long = 2
    Public EV_VALIDATE_ENTRY1 As Long = 3
    Public EV_VALIDATE_ENTRY2 As Long = 4
    Public EV_VALIDATE_ENTRY3 As Long = 5
    Public EV_VALIDATE_ENTRY4 As Long = 6
    Public EV_VALIDATE_ENTRY5 As Long = 100
    Public EV_ADD As Long = 7
    Public EV_CANCEL As Long = 8
    Public EV_STARTUP As Long = 9
    Public EV_FILEOPEN As Long = 10
    Public EV_FILESAVE As Long = 11
    Public EV_FILECLOSE As Long = 12
    Public EV_LIST_INITIALISE As Long = 13
    Public EV_LIST_ADD As Long = 14
    Public EV_LIST_DELETE As Long = 15
    Public EV_LIST_FIND As Long = 16
    Public EV_LIST_SELECTALL As Long = 17
    Public EV_LIST_SELECT As Long = 18
    Public EV_PREVIEW_SELECT As Long = 19
    Public EV_PRINT_LABELS As Long = 20
    ''' <summary>
    ''' Both limits equal the second upper bound of the record arrays below. Those arrays therefore
    ''' have 10001 slots per row, numbered 0..10000.
    ''' </summary>
    Public gl_MAX_RECORDS As Long = 10000
    Public gl_MAX_RECORDS_BASELINE As Long = 10000
    ''' <summary>
    ''' Thirteen rows by 10001 columns are allocated when the module loads, whether or not a file is
    ''' open.
    ''' </summary>
    Public gl_sMasterFileArray(12, 10000) As String   ' Contains a string concatenation of the record label details
    Public gl_sUndoFileArray(12, 10000) As String
    ''' <summary>
    ''' The undo count starts at 0, but the master and search counts start at -1. For those two, -1
    ''' means no records, so the highest used index equals the count minus one.
    ''' </summary>
    Public gl_lUndoFileMax As Long = 0
    Public gl_sThisAppPath As String = Nothing
    Public gl_lMasterFileMax As Long = -1
    Public gl_lSearchFileMax As Long = -1
    Public gl_sFileName As String = Nothing
    Public gl_bFileOpen As Boolean = False
    Public gl_bContinue As Boolean = False
    Public gl_bSelectionExists As Boolean = False
    Public gl_bListEmpty As Boolean = True
    Public gl_bChangesMade As Boolean = False

    ' ------ Application business rules Constants -------
    Public gl_iListWindowContext As Long = 0  '0 - normal; 1 - preview; 2 - merge
    Public gl_iMergeContext As Long = 2   ' Merge processing mode rather than DB maintenance
    Public gl_iPreviewContext As Long = 1
    ' ------ Application business rules Public -------
    Public gl_sSearchDescription As String = Nothing
    Public gl_sSearchBarcode As String = Nothing
    Public gl_sDefaultFilePath As String = Nothing
    Public gl_sPrintFile As String = Nothing
    Public gl_sLabelFilePath As String = Nothing
    Public gl_sLastAccessedPath As String = Nothing
    Public gl_sLabelFileBackupPath As String = Nothing

    ' ---- Helper variables for list windows ----
    Public objLabelListTable As New DataTable("ObjectLabelListTable")
    Public objLabelListColumn As DataColumn
    Public objLabelListRow As DataRow
    Public bObjListTableInitialised As Boolean = False
    Public gl_bObjLabelListTableInitialised As Boolean = False
    Public gl_bIgnoreColClick As Boolean = False
    Public gl_iListAddition As Long = 0 ' Going into list window from add label
    Public gl_iNewItem As Long = 1 ' Looking at objects in the list 
    Public gl_iCurrentItem As Long = 2 ' Looking at objects in the list
    Public gl_bDefaultLabelStyleSet As Boolean = False
    Public gl_iDefaultLabelIndex As Long = 0
    ''' <summary>
    ''' These two fields have no initialiser, so they start at 0 and False. Main sets
    ''' gl_bNullRowAdded to False explicitly.
    ''' </summary>
    Public gl_lLastNullRecordRef As Long
    Public gl_bNullRowAdded As Boolean
    Public gl_lPassRefRow As Long = 0
    Public gl_iPassRefCol As Long = 0
    ''' <summary>
    ''' Both markers are kept as Public fields. Code that compares list cells against them must use
    ''' the same characters.
    ''' </summary>
    Public LABEL_CHECKED As Char = "√"
    Public LABEL_X As String = " "
    Public gl_lLastReferencedItem As Long = 0

    ' ---- Helper variables for security and encryption -----
    Public gl_sSecurityCode(3) As String
    Public gl_sProductionSerialNumber As String
    Public gl_sLicenceRegNumber As String
    Public gl_sProductLicenceHolder As String
    Public gl_bIsNetDownload As Boolean
    Public gl_bRegSuccessful As Boolean = False
    Public gl_bIsDemo As Boolean
    Public gl_bIsBetaRelease As Boolean
    Public gl_bDemoExpired As Boolean
    Public gl_iDemoUsesLeft As Long
    Public gl_iMAX_DEMO_USES As Long
    Public gl_sLabelDemoText As String
    Public gl_sApplicationName As String
    Public gl_sDesignApplicationPath As String
    Public gl_sCurrencySymbol As String
    ' ---- Application file declarations -------
    Public gl_sImportFile As String = Nothing
    Public gl_sExportFile As String = Nothing

    ' ---- Print file data structures ----
    Public gl_sPrintListArray(12, 10000) As String   ' Contains a string concatenation of the strings to print
    Public gl_lPrintListMax As Long = 0
    Public gl_bPrintListEmpty As Boolean = True
    Public gl_bChangeButtonClicked As Boolean = False

    ' ---- Bulk label style change variables
    Public gl_iLabelStyleContext As Long = 0  ' Selection list job 0-8
    Public gl_iChangeAllStyles As Long = 3  ' 3-default 
    Public gl_bLabelTypes(4) As Boolean
    Public gl_lLabelTypeCounter(4) As Long
    Public gl_RTF_CONTEXT As Long = 0
    Public gl_IMPORT_RTF As Long = 1
    Public gl_INFORMATION_RTF As Long = 2
    Public gl_bSendOrder As Boolean = False
    Public iFormArray(2) As Long
    Public gl_sFileToMerge As String = Nothing
    Public gl_bQuitMerge As Boolean = False

    ' ---- Help files ----
    Public gl_bHelpOn As Boolean = False
    ''' <summary>
    ''' Main does not assign these handles. bLabelDesignerPresent uses gl_hMainFormHandle on its
    ''' not-found path, so that handle must be set before that function runs.
    ''' </summary>
    Public gl_hMainFormHandle As frmLabelTasks
    Public gl_hListWindowHandle As frmListWindow
    Public gl_sLaunchFile As String
    Public gl_bBarcodeFontInstalled As Boolean

    ''' <summary>
    ''' sArgs(0), if present, becomes gl_sLaunchFile. Any further arguments are ignored.
    ''' </summary>
    Sub Main(ByVal sArgs() As String)
        ' Declare helper variables

        Dim sMsgString As String
        Dim sQueueName As String
        Dim bAddingOK As Boolean
        Dim iFileCode As Long
        Dim iErrStep As Long
        Dim sFileContent(1) As String
        Dim sAppFileData As String
        Dim frmMain As frmLabelTasks
        Dim sOrderFileName As String = gl_sThisAppPath + "OrderForm.txt"

        ' bAddingOK stays True on every path except the registered-copy branch that finds a
        ' registration file. That branch clears it and sets it back only on a match. If it is
        ' still False after the checks, start-up ends with an unlicensed message.
        bAddingOK = True
        gl_sApplicationName = "Label Tasks 1.3"
        ' gl_bIsNetDownload is tested first. While it is True, the usage-count branch runs
        ' whatever gl_bIsDemo holds.
        gl_bIsDemo = True
        gl_bIsNetDownload = True
        gl_bIsBetaRelease = False
        gl_sSecurityCode(0) = "XXX"
        gl_sSecurityCode(1) = "XXXXX"
        gl_sSecurityCode(2) = "XXXX"
        gl_sSecurityCode(3) = "XXXXXX"
        gl_sLicenceRegNumber = "000-11111-111-111111"
        gl_sProductionSerialNumber = "0000000"
        gl_bDemoExpired = False
        ' Worked count for a fresh install. The file is written as " 15" and read back as 15,
        ' leaving 14 uses, which is saved as " 14". Later starts save 13, 12 and so on. When the
        ' stored value is 1, the uses left drop to 0. On the next start Val gives 0, which takes
        ' the expiry branch.
        gl_iMAX_DEMO_USES = 15
        ' This must run before bCheckFileStatus and before any path below is built, because all of
        ' them append names to gl_sThisAppPath.
        gl_sThisAppPath = sGetAppPath()
        gl_sLabelFilePath = gl_sThisAppPath + "Labels"
        gl_sLabelFileBackupPath = gl_sThisAppPath + "OldLabels"
        gl_sLastAccessedPath = gl_sLabelFilePath
        gl_bNullRowAdded = False
        ' Application.Exit only closes message loops, and none is running yet. End is what
        ' actually stops the process.
        If Not (bCheckFileStatus()) Then
            MsgBox("Some Label Tasks system files are missing, it would be adviseable to reinstall or repair this Label Tasks installation!", MsgBoxStyle.Exclamation, "Label Tasks")
            Application.Exit()
            End
        End If
        ' FreeFile returns the next unused file number. It is fetched again right before each
        ' FileOpen, so earlier values are not reused.
        iFileCode = FreeFile()
        ' iErrStep records which file step was running. The catch at the end of Main shows it and
        ' exits only when it is above 0. An exception thrown while it is still 0 is swallowed, and
        ' Main simply returns. Later failures, such as creating a folder, report whichever step
        ' number was set last.
        iErrStep = 0

        ' Remove any old registration details file
        If bFileExists(gl_sThisAppPath + "RegDetails.txt") Then
            Try
                Kill(gl_sThisAppPath + "RegDetails.txt")
            Catch exKillNotNeccy As Exception
            End Try
        End If
        ' The flag becomes True only when a copy happens in this run. If both fonts already exist,
        ' it stays False. When both copies are attempted, the second result overwrites the first.
        gl_bBarcodeFontInstalled = False
        ' The same folder choice appears in the licence and designer helpers: C:\WINDOWS when
        ' C:\WINNT is absent, otherwise C:\WINNT, otherwise the roaming application-data folder.
        ' And evaluates both tests, so bPathExists changes the current directory to each folder
        ' that exists.
        If bPathExists("C:\WINDOWS") And Not bPathExists("C:\WINNT") Then
            ' Here sAppFileData names the usage-count file and sMsgString names the registration
            ' file. Each is then used by that role, not by its variable name.
            sAppFileData = "C:\WINDOWS\SYSTEM32\SYSTEMMESSAGE01.DLL"
            sMsgString = "C:\WINDOWS\SYSTEM32\SYSTEMMESSAGE0A.DLL"
            If Not (bFileExists("C:\WINDOWS\FONTS\FREE3OF9.TTF")) Then
                Try
                    FileCopy(gl_sThisAppPath + "FREE3OF9.TTF", "C:\WINDOWS\FONTS\FREE3OF9.TTF")
                    gl_bBarcodeFontInstalled = True
                Catch excp2 As Exception
                    gl_bBarcodeFontInstalled = False
                End Try
            End If
            If Not (bFileExists("C:\WINDOWS\FONTS\FRE3OF9X.TTF")) Then
                Try
                    FileCopy(gl_sThisAppPath + "FRE3OF9X.TTF", "C:\WINDOWS\FONTS\FRE3OF9X.TTF")
                    gl_bBarcodeFontInstalled = True
                Catch excp2 As Exception
                    gl_bBarcodeFontInstalled = False
                End Try
            End If
        ElseIf bPathExists("C:\WINNT") Then
            sAppFileData = "C:\WINNT\SYSTEM32\SYSTEMMESSAGE01.DLL"
            sMsgString = "C:\WINNT\SYSTEM32\SYSTEMMESSAGE0A.DLL"
            If Not (bFileExists("C:\WINNT\FONTS\FREE3OF9.TTF")) Then
                Try
                    FileCopy(gl_sThisAppPath + "FREE3OF9.TTF", "C:\WINNT\FONTS\FREE3OF9.TTF")
                    gl_bBarcodeFontInstalled = True
                Catch excp2 As Exception
                    gl_bBarcodeFontInstalled = False
                End Try
            End If
            If Not (bFileExists("C:\WINNT\FONTS\FRE3OF9X.TTF")) Then
                Try
                    FileCopy(gl_sThisAppPath + "FRE3OF9X.TTF", "C:\WINNT\FONTS\FRE3OF9X.TTF")
                    gl_bBarcodeFontInstalled = True
                Catch excp2 As Exception
                    gl_bBarcodeFontInstalled = False
                End Try
            End If
        Else
            ' On this branch no fonts are copied, so gl_bBarcodeFontInstalled stays False.
            sAppFileData = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SYSTEMMESSAGE01.DLL")
            sMsgString = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SYSTEMMESSAGE0A.DLL")
        End If
        ' evaluate demo mode before displaying anything else

        '--------------------------------------------------------------------------

        ' Test to see this application has already been launched
        Try
            ' There are three branches. Downloads use the usage-count path at the bottom. A
            ' non-download demo checks registration first, then the count. A non-download
            ' registered copy only checks the registration file.
            If Not (gl_bIsNetDownload) Then
                If gl_bIsDemo Then
                    ' A registration file holds two lines: the registration number, then the
                    ' holder name. A matching first line turns this run into a registered one. A
                    ' mismatch ends the program.
                    If bFileExists(sMsgString) Then
                        iFileCode = FreeFile()
                        iErrStep = 1
                        FileOpen(iFileCode, sMsgString, OpenMode.Input)
                        sFileContent(0) = LineInput(iFileCode)
                        sFileContent(1) = LineInput(iFileCode)
                        FileClose(iFileCode)
                        If sFileContent(0) = gl_sLicenceRegNumber Then
                            gl_sProductLicenceHolder = sFileContent(1)
                            gl_bIsDemo = False
                        Else        ' Registration failed
                            MsgBox("Invalid Licence Details. Please contact Example Data Company at support@vendor.example for licence update.", MsgBoxStyle.Information, "Invalid Licence Details.")
                            Application.Exit()
                            End
                        End If
                    ElseIf bFileExists(sAppFileData) Then
                        iFileCode = FreeFile()
                        iErrStep = 2
                        FileOpen(iFileCode, sAppFileData, OpenMode.Input)
                        sQueueName = LineInput(iFileCode)
                        FileClose(iFileCode)
                        ' Val reads the leading number and returns 0 for text that is not a
                        ' number. A corrupt file therefore falls into the second branch. That
                        ' branch overwrites the file with "0" and marks the demo expired.
                        If Val(sQueueName) > 0 And Val(sQueueName) <= gl_iMAX_DEMO_USES Then       ' demo users available and not expired !
                            gl_iDemoUsesLeft = Val(sQueueName) - 1
                        ElseIf Val(sQueueName) > gl_iMAX_DEMO_USES Or Val(sQueueName) = 0 Or Val(sQueueName) < 0 Then ' discrepancy in stored data
                            iFileCode = FreeFile()
                            iErrStep = 3
                            ' OpenMode.Output truncates the file, so "0" becomes its only line.
                            FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                            PrintLine(iFileCode, "0")
                            FileClose(iFileCode)
                            gl_iDemoUsesLeft = 0
                            gl_bDemoExpired = True

                        End If
                        ' RUN HELPER ROUTINES FOR EVAL VERSION 
                        Dim frmSplash As New frmDemo()
                        frmSplash.ShowDialog()
                        If gl_bDemoExpired Then ' Finished expired demo, closing application
                            Application.Exit()
                            End
                        End If
                    Else    ' create start up data.
                        ' This is the first-run path. It creates the FirstTime marker that
                        ' triggers the welcome dialogs further down. Then it writes the full count
                        ' and reads it straight back. Str(15) gives " 15", Val returns 15, and 14
                        ' uses remain.
                        bWriteFirstTimeUse()
                        iFileCode = FreeFile()
                        iErrStep = 4
                        FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                        PrintLine(iFileCode, Str(gl_iMAX_DEMO_USES))
                        FileClose(iFileCode)
                        iFileCode = FreeFile()
                        iErrStep = 5
                        FileOpen(iFileCode, sAppFileData, OpenMode.Input)
                        sQueueName = LineInput(iFileCode)
                        FileClose(iFileCode)
                        If Val(sQueueName) > 0 And Val(sQueueName) <= gl_iMAX_DEMO_USES Then       ' demo users available and not expired !
                            gl_iDemoUsesLeft = Val(sQueueName) - 1
                        ElseIf Val(sQueueName) > gl_iMAX_DEMO_USES Then ' discrepancy in stored data
                            iFileCode = FreeFile()
                            iErrStep = 7
                            FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                            PrintLine(iFileCode, "0")
                            FileClose(iFileCode)
                            gl_bDemoExpired = True
                        End If
                        Dim frmSplash As New frmDemo()
                        frmSplash.ShowDialog()
                        frmSplash.Dispose()
                        If gl_bDemoExpired Then ' Finished expired demo, closing application
                            Application.Exit()
                            End
                        End If
                    End If
                Else
                    ' Check to see if a registered message is available
                    ' if the user has already registered, application is available
                    If Not (bFileExists(sMsgString)) Then
                        ' Not found, this is the first running
                        Dim frmSplash As New frmSecurity()
                        frmSplash.ShowDialog()
                        frmSplash.Dispose()
                    Else
                        iFileCode = FreeFile()
                        ' Assume unlicensed until the stored first line matches the built-in
                        ' registration number.
                        bAddingOK = False
                        FileOpen(iFileCode, sMsgString, OpenMode.Input)
                        ' Compare the registration number stored in the file with the application's
                        If LineInput(iFileCode) = gl_sLicenceRegNumber Then
                            ' is licenced
                            gl_sProductLicenceHolder = LineInput(iFileCode)
                            bAddingOK = True
                        End If
                    End If
                End If
            Else    ' Scan for a the demo file to enforce usage limits
                ' This usage-count branch mirrors the demo branch above. Its steps and iErrStep
                ' values are the same, so failures report the same numbers.
                If bFileExists(sAppFileData) Then
                    iFileCode = FreeFile()
                    iErrStep = 2
                    FileOpen(iFileCode, sAppFileData, OpenMode.Input)
                    sQueueName = LineInput(iFileCode)
                    FileClose(iFileCode)
                    If Val(sQueueName) > 0 And Val(sQueueName) <= gl_iMAX_DEMO_USES Then       ' demo users available and not expired !
                        gl_iDemoUsesLeft = Val(sQueueName) - 1
                    ElseIf Val(sQueueName) > gl_iMAX_DEMO_USES Or Val(sQueueName) = 0 Or Val(sQueueName) < 0 Then ' discrepancy in stored data
                        iFileCode = FreeFile()
                        iErrStep = 3
                        FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                        PrintLine(iFileCode, "0")
                        FileClose(iFileCode)
                        gl_iDemoUsesLeft = 0
                        gl_bDemoExpired = True
                    End If
                    ' RUN HELPER ROUTINES FOR EVAL VERSION 
                    Dim frmSplash As New frmDemo()
                    frmSplash.ShowDialog()
                    If gl_bDemoExpired Then ' Finished expired demo, closing application
                        Application.Exit()
                        End
                    End If
                Else    ' create start up data.
                    bWriteFirstTimeUse()
                    iFileCode = FreeFile()
                    iErrStep = 4
                    FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                    PrintLine(iFileCode, Str(gl_iMAX_DEMO_USES))
                    FileClose(iFileCode)
                    iFileCode = FreeFile()
                    iErrStep = 5
                    FileOpen(iFileCode, sAppFileData, OpenMode.Input)
                    sQueueName = LineInput(iFileCode)
                    FileClose(iFileCode)
                    If Val(sQueueName) > 0 And Val(sQueueName) <= gl_iMAX_DEMO_USES Then       ' demo users available and not expired !
                        gl_iDemoUsesLeft = Val(sQueueName) - 1
                    ElseIf Val(sQueueName) > gl_iMAX_DEMO_USES Then ' discrepancy in stored data
                        iFileCode = FreeFile()
                        iErrStep = 7
                        FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                        PrintLine(iFileCode, "0")
                        FileClose(iFileCode)
                        gl_bDemoExpired = True
                    End If
                    Dim frmSplash As New frmDemo()
                    frmSplash.ShowDialog()
                    frmSplash.Dispose()
                    If gl_bDemoExpired Then ' Finished expired demo, closing application
                        Application.Exit()
                        End
                    End If
                End If
            End If
            ' This can trigger only when the registered-copy branch found a registration file
            ' whose first line did not match.
            If Not (bAddingOK) Then
                MsgBox("This software is unlicensed, please obtain the licence and reinstall!", MsgBoxStyle.Critical, "Unlicensed Software Message")
                Application.Exit()
                End
            End If
            ' The decremented count is saved for the next start. Str puts a leading space before
            ' non-negative numbers, and Val skips it when the file is read back.
            If gl_bIsDemo And Not gl_bDemoExpired Then
                iFileCode = FreeFile()
                FileOpen(iFileCode, sAppFileData, OpenMode.Output)
                PrintLine(iFileCode, Str(gl_iDemoUsesLeft))
                FileClose(iFileCode)
            End If

            ' The marker exists only after a first start has run bWriteFirstTimeUse. The welcome
            ' form shows for about four seconds, then the currency and help dialogs. The marker is
            ' deleted so this happens once. If the delete fails, the sequence repeats on the next
            ' start.
            If bFileExists(gl_sThisAppPath + "FirstTime") Then
                Dim frmWelcome As New frmWelcome()
                frmWelcome.Show()
                WaitEvent(4000)
                frmWelcome.Dispose()
                ' Get the currency locale stuff first 
                Dim frmCurrency As New frmCurrency
                frmCurrency.ShowDialog()
                ' Ask the user wether to use the help file notes or not
                Dim frmStartHelp As New frmStartHelp
                frmStartHelp.ShowDialog()
                frmStartHelp.Dispose()
                If gl_bHelpOn Then
                    bWriteHelpRequired()
                End If
                Try
                    Kill(gl_sThisAppPath + "FirstTime")
                Catch excp4 As Exception
                End Try
            End If
            ' A first start that chose the help notes left the HelpRequired marker.
            If bFileExists(gl_sThisAppPath + "HelpRequired") Then gl_bHelpOn = True

            ' The splash is shown modeless. DoEvents lets it paint before WaitEvent blocks for
            ' about four seconds.
            Dim frmSplash2 As New frmSplash()
            frmSplash2.Show()
            frmSplash2.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            WaitEvent(4000)
            frmSplash2.Dispose()
            ' Check that the label file path exists, if not, create it.
            If Not (bPathExists(gl_sLabelFilePath)) Then
                MkDir(gl_sLabelFilePath)
            End If
            If Not (bPathExists(gl_sLabelFileBackupPath)) Then
                Try
                    MkDir(gl_sLabelFileBackupPath)
                Catch excp1 As Exception
                    sMsgString = excp1.Message
                    MsgBox(sMsgString)
                    Application.Exit()
                    End
                End Try

            End If
            '------------------------------------------------------------------------
            ' Create the main screen
            '------------------------------------------------------------------------

            ' store command line arguments if any occur at startup; the main window's Load,
            ' which Show runs, opens gl_sLaunchFile
            If sArgs.Length > 0 Then
                gl_sLaunchFile = sArgs(0)
            Else
                gl_sLaunchFile = Nothing
            End If

            ' The form is shown with Show, not Application.Run. The loop below is therefore the
            ' only message pump, and Main returns once the form is no longer visible.
            frmMain = New frmLabelTasks()
            frmMain.Show()
            '-----------------------------------------------------------------------
            ' Now launch the application
            '-----------------------------------------------------------------------

            While (frmMain.Visible = True)
                ' The loop spins continuously, calling DoEvents with no pause, for as long as the
                ' main form stays visible.
                Application.DoEvents()
            End While
        Catch exStartup As Exception
            ' Only failures after a numbered file step produce this message. Str adds a leading
            ' space, so step 3 appears as "... software. 3".
            If iErrStep > 0 Then
                MsgBox("Startup problem - try reinstalling or repairing Label Tasks software." + Str(iErrStep), MsgBoxStyle.Exclamation, "Label Tasks - Startup Problem!")
                Application.Exit()
                End
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A throwaway main form is built only to borrow its AppTimer, and iPeriod is that timer's
    ''' interval in milliseconds. The method returns only after gl_bWaiting turns False. The form is
    ''' disposed afterwards.
    ''' </summary>
    Public Sub WaitEvent(ByVal iPeriod As Integer)
        Dim frmTemp As New frmLabelTasks
        gl_bWaiting = True
        With frmTemp
            .AppTimer.Interval = iPeriod
            .AppTimer.Enabled = True
            While (gl_bWaiting = True)
                Application.DoEvents()
            End While
            .AppTimer.Enabled = False
        End With
        frmTemp.Dispose()
    End Sub
    Public Function bPrevInstance() As Boolean
        Dim iResult As Integer
        ' GetProcessesByName includes the current process. With one copy running, UBound is 0.
        ' With two copies, UBound is 1 and the function returns True.
        iResult = UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName), 1)
        If iResult > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' An empty name returns False without touching the disk. FileLen throws for a missing file,
    ''' which maps to False. A zero-length file returns True, since 0 &gt; -1, and the marker files
    ''' in this module rely on that.
    ''' </summary>
    Public Function bFileExists(ByVal sFileName As String) As Boolean
        Dim excp As Exception
        Dim lFileLength As Long

        If Len(sFileName) = 0 Then
            Return False
        End If
        Try
            lFileLength = FileLen(sFileName)

            If lFileLength > -1 Then
                Return True
            Else
                Return False
            End If
        Catch excp
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ChDir is used as the test, so every successful call leaves the process current directory at
    ''' sPathName. Any relative path used later resolves against it.
    ''' </summary>
    Public Function bPathExists(ByVal sPathName As String) As Boolean
        Dim excp As Exception

        Try
            ChDir(sPathName)
            Return True
        Catch excp
            Return False
        End Try
    End Function

    '-----------------------------------------------------------------------------------------
    '               SubPurpose: To extract filename from path or filename string  
    '                 Returns : File name as string
    '               Arguments : FileString -- string containing filename or path               
    '-----------------------------------------------------------------------------------------
    Public Function sExtractFileName(ByVal FileString As String) As String

        Dim lCurrChar As Long
        Dim lLength, lPartCount As Long
        Dim lTrace As Long

        lLength = 0
        lPartCount = 0
        lTrace = 0

        lLength = Len(FileString)

        ' An empty input returns "Untitled" rather than an empty name.
        If Len(FileString) = 0 Then
            sExtractFileName = "Untitled"
        Else
            ' Finds the last backslash or slash. "C:\Labels\shop.lbl" gives "shop.lbl", a string with
            ' neither is returned unchanged, and a trailing backslash gives an empty string.
            For lCurrChar = 1 To lLength

                If Mid(FileString, lCurrChar, 1) = "\" Or Mid(FileString, lCurrChar, 1) = "/" Then
                    lTrace = lCurrChar
                End If
            Next

            ' Check to see if anything was extracted 
            If lTrace > 0 Then
                ' Mid stops at the end of the string, so passing the full length as the count
                ' simply returns everything after the separator.
                sExtractFileName = Mid(FileString, lTrace + 1, lLength)
            Else
                sExtractFileName = FileString
            End If
        End If

    End Function

    '-----------------------------------------------------------------------------------------
    '               SubPurpose: Update title bar to current filename  or new name   
    '                 Returns : Nothing
    '               Arguments : MainForm -- Reference to the main form
    '                           sPath -- string containing the filename and path  
    '-----------------------------------------------------------------------------------------
    Public Sub UpdateFileName(ByVal MainForm As frmLabelTasks, ByVal sPath As String)

        Dim sCaption As String
        With MainForm
            If Len(sPath) > 0 Then
                sCaption = "[" + sExtractFileName(sPath) + "]" + " - " + gl_sApplicationName

            Else
                ' With no path but a file marked open, only the application name is shown, without
                ' brackets.
                If gl_bFileOpen = True Then
                    sCaption = gl_sApplicationName
                Else
                    sCaption = "[Unititled]" + " - " + gl_sApplicationName
                End If
            End If
            If gl_bIsDemo Then
                sCaption = sCaption + " (UNLICENSED EVALUATION COPY - " + Str(gl_iDemoUsesLeft) + " USES LEFT)"
            End If
            .Text = sCaption
        End With
    End Sub

    ' The checkfilestatus function checks that the require system files are present 
    ' under NT and Win95 upwards
    Public Function bCheckFileStatus() As Boolean

        Dim i As Long
        ' The array has 21 names, indexes 0..20, and the loop bound is hard-coded to match. Adding
        ' a name means changing the array size, the bound and the list together.
        Dim vSysArray(20) As String
        vSysArray(0) = "ltemplate4.ini"
        vSysArray(1) = "ImportHelp.rtf"
        vSysArray(2) = "LabConfig"
        vSysArray(3) = "LabelPrint.exe"
        vSysArray(4) = "LabelStyle0.doc"
        vSysArray(5) = "LabelStyle1.doc"
        vSysArray(6) = "LabelStyle2.doc"
        vSysArray(7) = "LabelStyle3.doc"
        vSysArray(8) = "LabelStyle4.doc"
        vSysArray(9) = "ltemplate1.ini"
        vSysArray(10) = "ltemplate2.ini"
        vSysArray(11) = "ltemplate3.ini"
        vSysArray(12) = "LabelTasksInformation.rtf"
        vSysArray(13) = "OrderDetails.rtf"
        vSysArray(14) = "OrderForm.txt"
        vSysArray(15) = "EvaluationCopyLicence.rtf"
        vSysArray(16) = "TemplateVale.bat"
        vSysArray(17) = "TemplateUnvale.bat"
        vSysArray(18) = "UninstallCleanup.exe"
        vSysArray(19) = "DocVale.bat"
        vSysArray(20) = "DocUnvale.bat"

        ' The loop stops at the first missing file. Each name is looked up beside the executable,
        ' so gl_sThisAppPath must already be set.
        For i = 0 To 20
            If Not (bFileExists(gl_sThisAppPath + vSysArray(i))) Then
                Return False
            End If
        Next
        Return True

    End Function

    Public Function sGetAppPath() As String
        Dim Location As String
        Dim lChar As Long
        Dim lLast As Long
        ' Keeps everything up to and including the last backslash or slash, so the returned folder always
        ' ends in "\" (or "/") and callers append file names directly. For example,
        ' "C:\Apps\LT\LabelTasks.exe" gives "C:\Apps\LT\".
        Location = Assembly.GetExecutingAssembly().Location
        ' If Location contains no separator, lLast stays 0, and Mid with a length of 0 returns an
        ' empty string.
        For lChar = 1 To Len(Location)
            If Mid(Location, lChar, 1) = "\" Or Mid(Location, lChar, 1) = "/" Then
                lLast = lChar
            End If
        Next lChar
        Return Mid(Location, 1, lLast)
    End Function

    ''' <summary>
    ''' This creates or truncates a zero-length FirstTime marker. Main tests the marker only for
    ''' presence, so its contents never matter. Any failure returns False.
    ''' </summary>
    Public Function bWriteFirstTimeUse() As Boolean
        Dim iFileHandle As Integer
        Dim sFilename As String
        Dim excp As Exception

        sFilename = gl_sThisAppPath + "FirstTime"
        iFileHandle = 0

        Try
            iFileHandle = FreeFile()
            FileOpen(iFileHandle, sFilename, OpenMode.Output)
            FileClose(iFileHandle)
            Return True
        Catch excp
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This creates the zero-length HelpRequired marker. Main finds it on every later start and
    ''' turns gl_bHelpOn on. Any failure returns False.
    ''' </summary>
    Public Function bWriteHelpRequired() As Boolean
        Dim iFileHandle As Integer
        Dim sFilename As String
        Dim excp As Exception

        sFilename = gl_sThisAppPath + "HelpRequired"
        iFileHandle = 0

        Try
            iFileHandle = FreeFile()
            FileOpen(iFileHandle, sFilename, OpenMode.Output)
            FileClose(iFileHandle)
            Return True
        Catch excp
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The file is written in the same two-line layout Main reads: the registration number, then
    ''' the holder name. If the write fails, the message is shown and the function ends without
    ''' Return, so it gives the default False.
    ''' </summary>
    Public Function bWriteLicenceFile() As Boolean
        Dim iFileHandle As Integer
        Dim sFilename As String

        iFileHandle = 0
        If bPathExists("C:\WINDOWS") And Not bPathExists("C:\WINNT") Then
            sFilename = "C:\WINDOWS\SYSTEM32\SYSTEMMESSAGE03.DLL"
        ElseIf bPathExists("C:\WINNT") Then
            sFilename = "C:\WINNT\SYSTEM32\SYSTEMMESSAGE03.DLL"
        Else
            sFilename = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SYSTEMMESSAGE03.DLL")
        End If

        iFileHandle = FreeFile()
        Try
            FileOpen(iFileHandle, sFilename, OpenMode.Output)
            PrintLine(iFileHandle, gl_sLicenceRegNumber)
            PrintLine(iFileHandle, gl_sProductLicenceHolder)
            FileClose(iFileHandle)
            Return True
        Catch excp As Exception
            MsgBox("Unable to unlock Label Tasks, please try again later.", MsgBoxStyle.Exclamation, "Unable to unlock")
        End Try
    End Function

    ' Checks wether the label designer is still in the same path as the label tasks installation
    ' if not, the traul for the new label is initiated.
    Public Function bLabelDesignerPresent() As Boolean
        ' The helper returns True when the designer-path file has an AppPath line or when the
        ' drive search finds LabelDesign.exe. It returns False when the file is missing, the
        ' search finds nothing, or anything throws. gl_sDesignApplicationPath holds the designer
        ' folder on success.
        Dim sPath, sAppFileData, sChangedPath As String
        Dim iListFile, iSeekResultFile As Integer
        Dim bPathsMatch As Boolean
        Dim bFoundCorrectWord As Boolean
        Dim exAttribute As Exception
        Dim frmLabelDesignWait As New frmLabelDesignWait
        iListFile = 0
        iSeekResultFile = 0
        sAppFileData = Nothing
        sChangedPath = Nothing
        ' This stays True unless a LabelTasksPath entry differs from the current folder. Once
        ' False, a later matching entry ends the scan but does not set it back.
        bPathsMatch = True ' Optimistic

        If bPathExists("C:\WINDOWS") And Not bPathExists("C:\WINNT") Then
            sPath = "C:\WINDOWS\SYSTEM32\SYSTEMMESSAGE02.DLL"
        ElseIf bPathExists("C:\WINNT") Then
            sPath = "C:\WINNT\SYSTEM32\SYSTEMMESSAGE02.DLL"
        Else
            sPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SYSTEMMESSAGE02.DLL")
        End If
        Try
            gl_sDesignApplicationPath = Nothing
            If bFileExists(sPath) Then    ' Read the last used path data from the app file
                iListFile = FreeFile()
                FileOpen(iListFile, sPath, OpenMode.Input)
                While Not EOF(iListFile)
                    sAppFileData = LineInput(iListFile)
                    ' Only a non-empty value counts. The first such line wins, and Mid from
                    ' position 9 drops the eight-character "AppPath=" prefix.
                    If Mid(sAppFileData, 1, 8) = "AppPath=" And Len(sAppFileData) > 8 Then
                        gl_sDesignApplicationPath = Mid(sAppFileData, 9, Len(sAppFileData))
                        Exit While
                    End If
                End While
                If Len(gl_sDesignApplicationPath) > 0 Then
                    ' The scan continues from where the AppPath search stopped, so only
                    ' LabelTasksPath lines after the AppPath line are examined.
                    While Not EOF(iListFile)
                        sAppFileData = LineInput(iListFile)
                        If Mid(sAppFileData, 1, 15) = "LabelTasksPath=" And Len(sAppFileData) > 15 Then
                            sChangedPath = Mid(sAppFileData, 16, Len(sAppFileData))
                            If sChangedPath = gl_sThisAppPath Then
                                Exit While
                            Else
                                bPathsMatch = False ' paths do not match
                            End If
                        End If
                    End While
                    FileClose(iListFile)
                    ' When no entry differed, the current folder is appended as a new entry.
                    ' Either way the function returns True with the path found.
                    If bPathsMatch Then
                        iListFile = FreeFile()
                        FileOpen(iListFile, sPath, OpenMode.Append)
                        PrintLine(iListFile)
                        PrintLine(iListFile, "LabelTasksPath=" + gl_sThisAppPath)
                        FileClose(iListFile)
                    End If
                    Return True
                End If
                ' The search below runs only when the file exists but has no usable AppPath line.
                ' A wait form with a busy cursor is shown, and every later return disposes it.
                Application.DoEvents()
                frmLabelDesignWait.Show()
                frmLabelDesignWait.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                ' This closes the reader left open by the scan, since the early-return branch was
                ' not taken.
                FileClose(iListFile)
                ' The location of label tasks has changed since the last use or this is an upgrade to tasks.
                ' SEEK FOR ONE MORE IN THE SYSTEM
                iListFile = FreeFile()
                ' The batch moves to the root of the current drive, writes a recursive dir listing
                ' for LabelDesign.exe into SeekResult, and then creates SeekFinished as a
                ' completion flag.
                FileOpen(iListFile, gl_sThisAppPath + "SeekLabelDesign.bat", OpenMode.Output)
                PrintLine(iListFile, "cd \")
                PrintLine(iListFile, "dir LabelDesign.exe /s > """ + gl_sThisAppPath + "SeekResult""")
                PrintLine(iListFile, "echo 1 > """ + gl_sThisAppPath + "SeekFinished""")
                FileClose(iListFile)
                ' Launch seek; the paths are quoted, as the install folder may hold a space.
                Shell("""" + gl_sThisAppPath + "SeekLabelDesign.bat""", AppWinStyle.Hide, True)
                ' Shell already waits for the batch to finish. This loop additionally waits until
                ' the flag file appears.
                While Not (bFileExists(gl_sThisAppPath + "SeekFinished"))
                    Application.DoEvents()
                End While
                ' The following holds while the search completes or a flag file has dissapeared
                If bFileExists(gl_sThisAppPath + "SeekResult") Then
                    ' Only output longer than 100 bytes is treated as a hit. Anything shorter
                    ' takes the not-found message.
                    If FileLen(gl_sThisAppPath + "SeekResult") > 100 Then
                        sChangedPath = Nothing
                        iListFile = FreeFile()
                        FileOpen(iListFile, sPath, OpenMode.Append)
                        iSeekResultFile = FreeFile()
                        FileOpen(iSeekResultFile, gl_sThisAppPath + "SeekResult", OpenMode.Input)
                        While Not EOF(iSeekResultFile)
                            sAppFileData = LineInput(iSeekResultFile)
                            If Len(sAppFileData) > 14 Then
                                ' A dir listing names each folder on a line starting " Directory
                                ' of " (14 characters with the leading space). The first such
                                ' line's remainder becomes the designer folder and is appended
                                ' with the current Label Tasks folder.
                                If Mid(sAppFileData, 1, 14) = " Directory of " Then
                                    sChangedPath = Mid(sAppFileData, 15, Len(sAppFileData))
                                    If Len(sChangedPath) > 0 Then
                                        PrintLine(iListFile)
                                        PrintLine(iListFile, "AppPath=" + sChangedPath)
                                        PrintLine(iListFile, "LabelTasksPath=" + gl_sThisAppPath)
                                        FileClose(iListFile)
                                        Exit While
                                    End If
                                End If
                            End If
                        End While
                        ' In VB an empty string also compares equal to Nothing. If no folder line
                        ' was found, both files are closed and the three temporary search files
                        ' are deleted before returning False.
                        If sChangedPath = Nothing Then
                            FileClose(iListFile)
                            FileClose(iSeekResultFile)
                            If bFileExists(gl_sThisAppPath + "SeekResult") Then
                                Kill(gl_sThisAppPath + "SeekResult")
                            End If
                            If bFileExists(gl_sThisAppPath + "SeekLabelDesign.bat") Then
                                Kill(gl_sThisAppPath + "SeekLabelDesign.bat")
                            End If
                            If bFileExists(gl_sThisAppPath + "SeekFinished") Then
                                Kill(gl_sThisAppPath + "SeekFinished")
                            End If
                            MsgBox("The file LabelDesign.exe could not be found, Label Design not available. Try reinstalling Label Design", MsgBoxStyle.Critical, "Label Design Not Found")
                            Application.DoEvents()
                            gl_hMainFormHandle.Cursor = Cursors.Default
                            frmLabelDesignWait.Dispose()
                            Return False
                        End If
                        ' On success the designer-path file was already closed inside the loop, so
                        ' only the result file is closed here.
                        FileClose(iSeekResultFile)
                        gl_sDesignApplicationPath = sChangedPath
                        frmLabelDesignWait.Dispose()
                        Return True
                    Else
                        MsgBox("The file LabelDesign.exe could not be found, Label Design not available. Try reinstalling Label Design", MsgBoxStyle.Critical, "Label Design Not Found")
                        frmLabelDesignWait.Dispose()
                        Return False
                    End If
                Else
                    MsgBox("Label Tasks encountered a problem while looking for Label Design, please try again later or try reinstalling Label Design", MsgBoxStyle.Critical, "Label Design Not Found")
                    frmLabelDesignWait.Dispose()
                    Return False

                End If
            Else
                frmLabelDesignWait.Dispose()
                Return False
            End If
        Catch exAttribute
            MsgBox("Label Tasks encountered a problem while looking for Label Design, please try again later or try reinstalling Label Design", MsgBoxStyle.Critical, "Label Design Not Found")
            frmLabelDesignWait.Dispose()
            Return False
        End Try

    End Function

    Public Function bWinWordPresent() As Boolean
        Dim sItemInLine, sChangedPath As String
        Dim lTraulFile As Long
        Dim exAttribute As Exception
        lTraulFile = 0
        sItemInLine = Nothing
        sChangedPath = Nothing

        ' The default is True. The drive search below runs only when Word is missing from the
        ' fixed Office folder on an NT-family platform, so every other case returns True without
        ' searching.
        bWinWordPresent = True

        ' The fixed install path is tried first; the drive-wide search runs only when Word is not
        ' there. Outside Windows there is no command interpreter to search with, and the shell's
        ' Print verb prints the document itself.
        If Not (bFileExists("C:\Program Files\Microsoft Office\Office\WinWord.exe")) And Environment.OSVersion.Platform = PlatformID.Win32NT Then
            ' Begin WinWord traul
            ' Remove the finishedwinwordtraul file if it exists
            If bFileExists(gl_sThisAppPath + "FinishedWinWordTraul") Then
                Try
                    Kill(gl_sThisAppPath + "FinishedWinWordTraul")
                Catch exAttribute
                    ' Don't bother passing the error to the user in this case
                    ' As the user can still continue
                End Try
            End If
            ' The default application is not in c:\Program files..., so it is likely
            ' to be in another drive/folder
            bWinWordPresent = False
            lTraulFile = FreeFile()
            FileOpen(lTraulFile, gl_sThisAppPath + "TraulWinWord.bat", OpenMode.Output)
            PrintLine(lTraulFile, "cd \")
            ' dir /s from the root lists every WinWord.exe on the current drive into
            ' TraulResult.tmp. The echo line then creates the completion flag.
            PrintLine(lTraulFile, "dir WinWord.exe /s > """ + gl_sThisAppPath + "TraulResult.tmp""")
            PrintLine(lTraulFile, "echo 1 > """ + gl_sThisAppPath + "FinishedWinWordTraul""")
            FileClose(lTraulFile)
            ' Launch traul; the paths are quoted, as the install folder may hold a space.
            Shell("""" + gl_sThisAppPath + "TraulWinWord.bat""", AppWinStyle.Hide, True)
            While Not (bFileExists(gl_sThisAppPath + "FinishedWinWordTraul"))
                Application.DoEvents()
            End While
            ' at this stage there is either a flag file alone, or a flag file and an accompanying
            ' result string
            If bFileExists(gl_sThisAppPath + "TraulResult.tmp") Then
                If FileLen(gl_sThisAppPath + "TraulResult.tmp") > 100 Then
                    bWinWordPresent = True
                End If
            End If
            If bFileExists(gl_sThisAppPath + "FinishedWinWordTraul") Then
                Try
                    Kill(gl_sThisAppPath + "FinishedWinWordTraul")
                Catch exAttribute
                    ' Don't bother even informing the user here.
                End Try
            End If
        End If
        ' These cleanups run whether or not a search happened. Each delete failure is ignored.
        If bFileExists(gl_sThisAppPath + "TraulWinWord.bat") Then
            Try
                Kill(gl_sThisAppPath + "TraulWinWord.bat")
            Catch exAttribute
                ' Don't bother even informing the user here.
            End Try
        End If
        If bFileExists(gl_sThisAppPath + "TraulResult.tmp") Then
            Try
                Kill(gl_sThisAppPath + "TraulResult.tmp")
            Catch exAttribute
                ' Don't bother even informing the user here.
            End Try
        End If


    End Function
    ''' <summary>
    ''' The symbol is read from ltemplate1.ini beside the executable, and it is both returned and
    ''' stored in gl_sCurrencySymbol.
    ''' </summary>
    Public Function sGetCurrencySymbol() As String
        Dim iFileCode As Integer
        Dim sFilePath As String
        Dim sFileInput As String

        sFilePath = gl_sThisAppPath + "ltemplate1.ini"
        iFileCode = FreeFile()
        sFileInput = Nothing
        Try
            FileOpen(iFileCode, sFilePath, OpenMode.Input)
            Do While Not (EOF(iFileCode))
                sFileInput = LineInput(iFileCode)
                ' Only one character after the 21-character "CurrencyPrefixSymbol=" prefix is
                ' kept. For example, "CurrencyPrefixSymbol=£" gives "£", and any longer symbol is
                ' cut to its first character. An empty value gives Nothing.
                If Mid(sFileInput, 1, 21) = "CurrencyPrefixSymbol=" Then
                    sFileInput = Mid(sFileInput, 22, 1)
                    If Len(sFileInput) > 0 Then
                        gl_sCurrencySymbol = sFileInput
                    Else
                        gl_sCurrencySymbol = Nothing
                    End If
                    Exit Do
                End If
            Loop
            FileClose(iFileCode)
            ' If no matching line exists, gl_sCurrencySymbol keeps whatever it held before the
            ' call, and that value is returned.
            Return gl_sCurrencySymbol
        Catch vex As Exception
            ' Any failure, such as a missing template file, clears the symbol to Nothing.
            gl_sCurrencySymbol = Nothing
            Return gl_sCurrencySymbol
        End Try
    End Function
End Module
