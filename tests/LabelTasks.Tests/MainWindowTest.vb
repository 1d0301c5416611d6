Imports System.IO
Imports System.Threading

''' <summary>
''' Opens the main window as Main does, with the evaluation build's settings and the support files
''' beside LabelTasks.exe, for the tests that drive its menus and buttons. Each test gets an empty
''' list and its own folder (sWorkPath); the window is closed without saving afterwards.
''' </summary>
<Apartment(ApartmentState.STA)>
Public MustInherit Class MainWindowTest

    Protected frmMain As frmLabelTasks
    Protected sWorkPath As String

    <SetUp>
    Public Sub OpenMainWindow()
        sWorkPath = Path.Combine(Path.GetTempPath(), "lt-work-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(sWorkPath)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sWorkPath)
        gl_sThisAppPath = sGetAppPath()
        gl_sApplicationName = "Label Tasks 1.3"
        gl_bIsDemo = True
        gl_iDemoUsesLeft = 14
        gl_lMasterFileMax = -1
        gl_lUndoFileMax = 0
        gl_bFileOpen = False
        gl_bChangesMade = False
        gl_bListEmpty = True
        gl_bHelpOn = False
        gl_sFileName = Nothing
        gl_sLaunchFile = Nothing
        gl_sDefaultFilePath = Nothing
        gl_sLastAccessedPath = sWorkPath
        gl_bDefaultLabelStyleSet = False
        gl_iDefaultLabelIndex = 0
        gl_iLabelStyleContext = 0
        bObjListTableInitialised = False
        frmMain = New frmLabelTasks()
        frmMain.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseMainWindow()
        gl_bChangesMade = False
        frmMain.pb_bDetailChangesMade = False
        frmMain.AutoSaveTimer.Enabled = False
        frmMain.Dispose()
    End Sub

    ''' <summary>File > New, as a user opens an empty list.</summary>
    Protected Sub NewList()
        frmMain.mnuFileNew.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types a label's details and presses Add; iType is the ComboType item (1-4).</summary>
    Protected Sub AddLabel(ByVal sName As String, ByVal sPrice As String, ByVal iType As Integer, Optional ByVal sBarcode As String = "", Optional ByVal sQuantity As String = "1")
        With frmMain
            .txtProductName.Text = sName
            .txtPrice.Text = sPrice
            .txtBarcode.Text = sBarcode
            .ComboType.SelectedIndex = iType
            .txtQuantityToPrint.Text = sQuantity
            .butt_Add.PerformClick()
        End With
        Application.DoEvents()
    End Sub

    ''' <summary>The descriptions in the list grid, top to bottom.</summary>
    Protected Function GridDescriptions() As List(Of String)
        Return frmMain.objListTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Description"))).ToList()
    End Function
End Class
