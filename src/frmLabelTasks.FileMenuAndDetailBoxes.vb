Partial Public Class frmLabelTasks
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer

	Public WithEvents txtRSPrice As System.Windows.Forms.TextBox
#End Region
    Public objListTable As DataTable = New DataTable("ObjectListTable")
    Dim iObjRef As Int64 = 0
    Dim iRegRef As Int64 = 0
    Dim regArray(200, 5) As Int64

    Dim bAllowPopupOfGridContext As Boolean = False
    Dim iUnitMeasureIndex As Int32 = 0
    Dim iLabelTypeIndex As Int32 = 0

    Private Sub frmLabelTasks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' *****************************************************************
        '
        ' This Form has mixed earlier and NEW code - full tidy up Aug 1.
        ' Current Code is similar but labels and control are in group boxes.
        '
        ' START of code
        '
        ' *****************************************************************
        Dim lTmp As Long = 0
        Dim l_iStringPointer As Integer
        Dim iLastEndChar As Integer = 0
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager

        pb_bStarting = True
        If bPrevInstance() Then
        End If

        ' Attached before the maximize below, so that change of WindowState already raises
        ' ResizeEvent.
        AddHandler Me.Resize, AddressOf ResizeEvent
        AddHandler Me.Closing, AddressOf frmLabelTasks_Cancel

        ' Lets pending window messages, such as painting, run before the wait cursor and the
        ' startup work.
        Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor
        If bLabelDesignerPresent() Then
            mnuDesign.Visible = True
        End If

        Application.DoEvents()

        Me.Cursor = Cursors.Default
        Me.Text = gl_sApplicationName


        ' initialise gl_bChangesMade
        bLockStartRow = False
        ' create a global for this form for subroutines to use
        gl_hMainFormHandle = Me
        objEvent.bLabelDetailsManager(Me, EV_STARTUP)
        ' Captured before the window is maximized further down, so ResizeEvent gets the designed
        ' size and not the maximized one.
        iFormArray(1) = Me.Width ' save a copy of starting size of window for use by ResizeEvent
        iFormArray(2) = Me.Height ' save a copy of starting size of window for use by ResizeEvent

        ' *****************************************************

        DoRegObjects()  ' control the HELP texts in the program - call in FORM_LOAD
        '
        ' *****************************************************
        If gl_bIsDemo = False Then
            mnuHelpOrderRegisteredVersion.Visible = False
            mnuHelpLabelTasksDescription.Visible = False
        End If

        lblCurrency.Text = sGetCurrencySymbol()

        ' Maximizing happens after the starting size is saved and the startup event has run.
        Me.WindowState = FormWindowState.Maximized

        Application.DoEvents()

        Me.Update()

        'Check if the wrapper app sent us a file name
        '* This only happens if we have double-clicked a file associated with
        '*  LabelTasks in Explorer and this new instance of LabelTasks
        '* See the Command line handler in bPrevInstance();

        If Len(gl_sLaunchFile) > 0 Then

            Try
                'Load this file instead of the regular default file
                Dim fileIO As New FileIO
                Dim obj As New LabelDetailsEventsManager


                'If the file handler complains, we have failed, so quit
                gl_sFileName = gl_sLaunchFile
                If fileIO.bFileManager(Me, LOAD_OP, MASTER_FILE, gl_sFileName) = False Then
                    lTmp = MsgBox("Could Not Open File " & gl_sFileName, MsgBoxStyle.Critical, "Label Tasks")
                    ' Leaves the file steps but still shows the product picture below.
                    Exit Try
                End If
                obj.bLabelDetailsManager(Me, EV_FILEOPEN)

                ' save the last accessed path.
                For l_iStringPointer = 1 To Len(gl_sFileName)
                    If Mid(gl_sFileName, l_iStringPointer, 1) = "\" Or Mid(gl_sFileName, l_iStringPointer, 1) = "/" Then
                        iLastEndChar = l_iStringPointer
                    End If
                Next l_iStringPointer
                ' Keeps everything up to and including the last backslash or slash. "C:\Labels\shop.lab"
                ' gives "C:\Labels\". With neither iLastEndChar stays 0 and the path becomes
                ' "".
                gl_sLastAccessedPath = Mid(gl_sFileName, 1, iLastEndChar)
            Catch exp As Exception
                'File has gone??
                lTmp = MsgBox("Could Not Open File " & gl_sFileName, MsgBoxStyle.Critical, "Label Tasks")
            End Try
        End If
        ' Set the product image Visible now that the main window is shown
        ProductPicture.Visible = True

    End Sub

    ''' <summary>
    ''' Closing is cancelled whenever gl_bChangesMade is set, and the exit menu logic runs instead.
    ''' The form only closes if that logic calls Me.Close or Application.Exit. If it returns without
    ''' closing, as on Cancel, the window stays open.
    ''' </summary>
    Private Sub frmLabelTasks_Cancel(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        If gl_bChangesMade Then        'Alert - Changes made during startup!

            e.Cancel = True
            ' The CancelEventArgs is passed on as the EventArgs of the menu handler.
            mnuFileExit_Click(Me, e)

        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        Dim lTmp As Long = 0
        Dim sCurrentFileName As String = gl_sFileName

        Dim sFileName As String = Nothing
        Dim fileIO As New FileIO

        ' check if changes are being made.
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Return
        End If
        ' With no file open, Save As does nothing and shows no message.
        If gl_bFileOpen = True Then
            If gl_sDefaultFilePath = Nothing Then
                gl_sDefaultFilePath = gl_sLastAccessedPath
            End If
            SaveFileDialog.Title = "Save Label File As.."
            SaveFileDialog.FileName = "*.LAB"
            SaveFileDialog.AddExtension = True
            SaveFileDialog.InitialDirectory = gl_sDefaultFilePath
            SaveFileDialog.ShowDialog()
            Try
                sFileName = SaveFileDialog.FileName
                ' A file is saved only if its name is not empty, is not still the preset "*.LAB"
                ' that a dismissed dialog leaves behind, and ends in ".LAB" in any case.
                If Len(sFileName) > 0 And UCase(sFileName) <> "*.LAB" And UCase(Microsoft.VisualBasic.Right(sFileName, 4)) = ".LAB" Then
                    If fileIO.bFileManager(Me, SAVE_OP, MASTER_FILE, sFileName) = False Then
                        lTmp = MsgBox("Could Not Save File " & sFileName, MsgBoxStyle.Critical, "Label Tasks")
                        ' A failed save keeps the name of the open file.
                        gl_sFileName = sCurrentFileName
                        Return
                    End If
                End If

            Catch exp As Exception
                ' If the first attempt threw, the same checks and save run once more. An exception
                ' here is not caught and leaves the handler.
                If Len(sFileName) > 0 And UCase(sFileName) <> "*.LAB" And UCase(Microsoft.VisualBasic.Right(sFileName, 4)) = ".LAB" Then
                    If fileIO.bFileManager(Me, SAVE_OP, MASTER_FILE, sFileName) = False Then
                        lTmp = MsgBox("Could Not Save File " & sFileName, MsgBoxStyle.Critical, "Label Tasks")
                        gl_sFileName = sCurrentFileName
                        Return
                    End If
                End If
            End Try

            ' Runs whether or not a save took place, for example after the dialog was dismissed.
            UpdateFileName(gl_hMainFormHandle, gl_sFileName)

        End If
    End Sub
    Private Sub txtProductCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtProductCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProductCode.KeyPress
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager

        ' Chr(13) is the Enter key. It updates the summary and moves on to the price without
        ' validating the code.
        If e.KeyChar = Chr(13) Then
            objListEvent.UpdateSummaryPanel(Me)
            butt_Cancel.Enabled = True
            txtPrice.Focus()
        End If

    End Sub
    Private Sub txtProductName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductName.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtProductName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProductName.KeyPress
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager

        If e.KeyChar = Chr(13) Then
            ' Focus moves back to txtProductCode only when the name passes EV_VALIDATE_ENTRY0.
            ' Otherwise it stays on the name.
            If objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY0) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
                objListEvent.UpdateSummaryPanel(Me)
                butt_Cancel.Enabled = True
                txtProductCode.Focus()
            End If
        End If
    End Sub

    Private Sub txtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        ' 
        ' Validity check as we go for Price (whatever type) and Version
        '   Only check for numeric as validate in the changes made in 'Label details'

        Dim i As Long = 0
        Dim objEvent As LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager

        ' Empty text skips the check and goes straight to the summary update.
        If Len(txtPrice.Text) > 0 Then
            For i = 1 To Len(txtPrice.Text)
                ' Only digits and "." pass this check. "12.5" passes, and so does "1.2.3", since
                ' each character is checked on its own. "1,5" or "-3" triggers validation. Return
                ' skips the summary update for that keystroke.
                If Not IsNumeric(Mid(txtPrice.Text, i, 1)) And Mid(txtPrice.Text, i, 1) <> "." Then
                    objEvent = New LabelDetailsEventsManager
                    objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY1)
                    Return
                End If
            Next
        End If

        objListEvent.UpdateSummaryPanel(Me)

    End Sub
    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave
        Dim objEvent As LabelDetailsEventsManager
        ' Validation runs only for non-empty text, so a field left empty is not checked on
        ' leaving.
        If Len(txtPrice.Text) > 0 Then
            objEvent = New LabelDetailsEventsManager
            objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY1)
        End If
    End Sub
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager

        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            If objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY1) Then
                objListEvent.UpdateSummaryPanel(Me)
                butt_Add.Enabled = True
                ' Unit pricing is tested before pack size, so when both options are on, Enter goes
                ' to txtRSPrice first.
                If mnuOptionsUnitPricing.Checked Then
                    txtRSPrice.Focus()
                ElseIf mnuOptionsPackSize.Checked Then
                    txtPackSize.Focus()
                Else 'Next box is the label type
                    ' line required to see default ComboType values it if does not become focused.
                    ComboType.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub txtRSPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRSPrice.TextChanged
        Dim objEvent As LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager
        Dim i As Long = 0
        If Len(txtRSPrice.Text) > 0 Then
            For i = 1 To Len(txtRSPrice.Text)
                If Not IsNumeric(Mid(txtRSPrice.Text, i, 1)) And Mid(txtRSPrice.Text, i, 1) <> "." Then
                    objEvent = New LabelDetailsEventsManager
                    objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY2)
                    Return
                End If
            Next
        End If
        objListEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtRSPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRSPrice.Leave
        Dim objEvent As LabelDetailsEventsManager
        If Len(txtRSPrice.Text) > 0 Then
            objEvent = New LabelDetailsEventsManager
            objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY2)
        End If
    End Sub
    Private Sub txtRSPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRSPrice.KeyPress
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager
        ' 
        ' Validate entry for Unit Measure

        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared

            If objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY2) Then
                objListEvent.UpdateSummaryPanel(Me)
                butt_Add.Enabled = True
                ' txtPackSize comes next while it is shown; otherwise focus goes to ComboType.
                If mnuOptionsPackSize.Checked Then
                    txtPackSize.Focus()
                Else 'Next box is the label type
                    ' line required to see default ComboType values it if does not become focused.
                    ComboType.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtPackSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPackSize.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtPackSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPackSize.KeyPress
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            objEvent.UpdateSummaryPanel(Me)
            txtVAT.Focus()
        End If
    End Sub

    Private Sub txtBinLocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBinLocation.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtBinLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBinLocation.KeyPress
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            objEvent.UpdateSummaryPanel(Me)
            ComboType.Focus()
        End If
    End Sub

    Private Sub txtVAT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVAT.TextChanged
        ' 
        ' Validity check as we go for Price (whatever type) and Version
        ' Only check for numeric as validate in the changes made in 'Label details'

        Dim i As Long = 0
        Dim objEvent As LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager
        If Len(txtVAT.Text) > 0 Then

            For i = 1 To Len(txtVAT.Text)
                If Not IsNumeric(Mid(txtVAT.Text, i, 1)) And Mid(txtVAT.Text, i, 1) <> "." Then
                    objEvent = New LabelDetailsEventsManager
                    objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY3)
                    Return
                End If
            Next
        End If
        objListEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtVAT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVAT.KeyPress
        Dim objEvent As LabelDetailsEventsManager
        Dim objListEvent As LabelListEventsManager = New LabelListEventsManager

        objEvent = New LabelDetailsEventsManager
        ' KeyPress fires before the typed character reaches the text, so this update sees the text
        ' as it was before the key.
        objListEvent.UpdateSummaryPanel(Me)
        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            If objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY3) Then
                objListEvent.UpdateSummaryPanel(Me)
                butt_Cancel.Enabled = True
                txtBinLocation.Focus()
            End If
        End If
    End Sub
    Private Sub txtVAT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVAT.Leave
        Dim objEvent As LabelDetailsEventsManager
        If Len(txtVAT.Text) > 0 Then
            objEvent = New LabelDetailsEventsManager
            objEvent.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY3)
        End If
    End Sub

    Private Sub txtBarcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager

        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            ' Enter moves on only when the barcode option is checked. Otherwise the key is
            ' ignored.
            If mnuOptionsBarcode.Checked Then
                Dim objEvent As LabelListEventsManager = New LabelListEventsManager
                objEvent.UpdateSummaryPanel(Me)
                txtPromoStart.Focus()
            End If
        End If
    End Sub

    Private Sub txtPromoStart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoStart.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager
        Dim objEvent2 As LabelDetailsEventsManager = New LabelDetailsEventsManager

        ' Empty promotion text is not validated, and only the summary updates.
        If Len(txtPromoStart.Text) > 0 Then
            objEvent2 = New LabelDetailsEventsManager
            objEvent2.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY4)
        End If
        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtPromoStart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPromoStart.KeyPress
        Dim objEvent2 As LabelDetailsEventsManager = New LabelDetailsEventsManager

        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            objEvent2 = New LabelDetailsEventsManager
            ' Focus moves to txtPromoEnd only when the start date passes validation.
            If objEvent2.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY4) Then
                Dim objEvent As LabelListEventsManager = New LabelListEventsManager
                objEvent.UpdateSummaryPanel(Me)
                txtPromoEnd.Focus()
            End If
        End If
    End Sub

    Private Sub txtPromoEnd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoEnd.TextChanged
        Dim objEvent As LabelListEventsManager = New LabelListEventsManager
        Dim objEvent2 As LabelDetailsEventsManager = New LabelDetailsEventsManager

        If Len(txtPromoEnd.Text) > 0 Then
            objEvent2 = New LabelDetailsEventsManager
            objEvent2.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY5)
        End If
        objEvent.UpdateSummaryPanel(Me)
    End Sub
    Private Sub txtPromoEnd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPromoEnd.KeyPress
        Dim objEvent2 As LabelDetailsEventsManager = New LabelDetailsEventsManager

        If e.KeyChar = Chr(13) Then  ' change as we need to enable button RIGHT AWAY so the name validation message is cleared
            objEvent2 = New LabelDetailsEventsManager
            ' Focus moves to the quantity only when the end date passes validation.
            If objEvent2.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY5) Then
                Dim objEvent As LabelListEventsManager = New LabelListEventsManager
                objEvent.UpdateSummaryPanel(Me)
                txtQuantityToPrint.Focus()
            End If
        End If
    End Sub

    Private Sub txtQuantityToPrint_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantityToPrint.TextChanged
        Dim cnt As Integer = 0
        Dim bRejectQuantity As Boolean = False
        ' Validity check as we go for Price (whatever type) and Version
        If Not IsNumeric(txtQuantityToPrint.Text) And Len(txtQuantityToPrint.Text) > 0 Then
            MsgBox("Only Numbers In Quantity To Print!", MsgBoxStyle.Exclamation, "Wrong Entry")
        End If

        ' Val gives 0 for empty or non-numeric text, so 0 passes here. Example: "150" is cleared,
        ' "0" is kept. The Leave handler later turns 0 into 1.
        If Val(txtQuantityToPrint.Text) < 0 Or Val(txtQuantityToPrint.Text) > 99 Then
            bRejectQuantity = True
        End If

        ' Any decimal point rejects the value, so "2.5" and "5." are both cleared.
        For cnt = 1 To Len(txtQuantityToPrint.Text)
            If Mid(txtQuantityToPrint.Text, cnt, 1) = "." Then
                bRejectQuantity = True : Exit For
            End If
        Next
        If bRejectQuantity = True Then
            MsgBox("Whole numbers between 1 and 99 are only accepted for quantity values!", MsgBoxStyle.Exclamation, "Quantity Not Acceptable")
            ' Setting the text raises TextChanged again with empty text. That passes every check,
            ' so the message shows only once.
            txtQuantityToPrint.Text = Nothing
            txtQuantityToPrint.Focus()
        End If
    End Sub
    Private Sub txtQuantityToPrint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantityToPrint.KeyPress

        ' Enter only moves focus to the Add button. Checking is left to TextChanged.
        If e.KeyChar = Chr(13) Then butt_Add.Focus()
        ' dont validate anything yet - see quantity changed event
    End Sub
    Private Sub txtQuantityToPrint_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantityToPrint.Leave

        ' Empty, "0" or non-numeric text all give Val 0 and become "1" on leaving.
        If Val(txtQuantityToPrint.Text) = 0 Then
            txtQuantityToPrint.Text = "1"
        End If
        ' dont validate anything yet - see quantity changed event
    End Sub
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        Dim lTmp As Long = 0
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        ' A detail edit in progress blocks New, Open, Close and Exit alike until it is added,
        ' updated or cleared.
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
            Return
        End If

        ' Yes saves through Save As and carries on once it has saved. No carries on without
        ' saving. Cancel, or a Save As dismissed or failed, stops the new file.
        If gl_bFileOpen = True And gl_bChangesMade = True Then
            lTmp = MsgBox("Do You Wish To Save Currently Open File?", vbYesNoCancel, "Label Tasks")
            If lTmp = vbYes Then
                mnuFileSaveAs_Click(Me, e)
                If gl_bChangesMade Then Return
            End If
            If lTmp = vbCancel Then
                Return
            End If
        End If

        ' initialise gl_bChangesMade
        ' initialise gl_sDefaultFilePath
        objEvent.bLabelDetailsManager(Me, EV_INITIALISE)

        ' Cleared after EV_INITIALISE and before EV_FILEOPEN, so the file-open step sees no file
        ' name.
        gl_sFileName = Nothing

        objEvent.bLabelDetailsManager(Me, EV_FILEOPEN)

    End Sub


    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        Dim lTmp As Long = 0
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        Dim objFile As FileIO = New FileIO
        Dim l_iStringPointer As Long = 0
        Dim sFileName As String = Nothing
        Dim iLastEndChar As Long = 0
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', " & _
                    "ADD, UPDATE or CLEAR these changes first!", _
                     MsgBoxStyle.Information, "Label Details")
            Return
        End If

        If gl_bFileOpen = True And gl_bChangesMade = True Then
            lTmp = MsgBox("Do You Wish To Save Currently Open File?", vbYesNoCancel, "Label Tasks")

            If lTmp = vbYes Then
                mnuFileSaveAs_Click(Me, e)
                ' A Save As dismissed or failed keeps the changes, and no other file is opened.
                If gl_bChangesMade Then Return
            End If
            If lTmp = vbCancel Then
                Return
            End If
        End If

        'Open a new file
        OpenFileDialog.Title = "Open Label File..."
        OpenFileDialog.AddExtension = True
        OpenFileDialog.FileName = "*.lab"
        OpenFileDialog.ShowDialog()

        Try
            sFileName = OpenFileDialog.FileName
            ' Same filter as Save As. A dismissed dialog leaves "*.lab", which is rejected.
            If Len(sFileName) > 0 And UCase(sFileName) <> "*.LAB" And UCase(Microsoft.VisualBasic.Right(sFileName, 4)) = ".LAB" Then
                'if a file is open, close it and clear all summary panel entries and heading info, close file
                objEvent.bLabelDetailsManager(Me, EV_FILECLOSE)
                gl_sFileName = sFileName
                If objFile.bFileManager(Me, LOAD_OP, MASTER_FILE, sFileName) = False Then
                    lTmp = MsgBox("Could Not Open File " & sFileName, MsgBoxStyle.Critical, "Label Tasks")
                    Return
                End If
                objEvent.bLabelDetailsManager(Me, EV_FILEOPEN)

                ' save the last accessed path.
                For l_iStringPointer = 1 To Len(gl_sFileName)
                    If Mid(gl_sFileName, l_iStringPointer, 1) = "\" Or Mid(gl_sFileName, l_iStringPointer, 1) = "/" Then
                        iLastEndChar = l_iStringPointer
                    End If
                Next l_iStringPointer
                gl_sLastAccessedPath = Mid(gl_sFileName, 1, iLastEndChar)
            End If
        Catch exp As Exception
            ' This retry after an exception does not close the current file first.
            If Len(sFileName) > 0 And UCase(sFileName) <> "*.LAB" And UCase(Microsoft.VisualBasic.Right(sFileName, 4)) = ".LAB" Then
                gl_sFileName = sFileName
                If objFile.bFileManager(Me, LOAD_OP, MASTER_FILE, sFileName) = False Then
                    lTmp = MsgBox("Could Not Open File " & sFileName, MsgBoxStyle.Critical, "Label Tasks")
                    Return
                End If
                objEvent.bLabelDetailsManager(Me, EV_FILEOPEN)

                For l_iStringPointer = 1 To Len(gl_sFileName)
                    If Mid(gl_sFileName, l_iStringPointer, 1) = "\" Or Mid(gl_sFileName, l_iStringPointer, 1) = "/" Then
                        iLastEndChar = l_iStringPointer
                    End If
                Next l_iStringPointer
                gl_sLastAccessedPath = Mid(gl_sFileName, 1, iLastEndChar)
            End If

        End Try
    End Sub

    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        Dim lTmp As Long = 0
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager
        'If a file is open, save it, close it and clear all summary panel

        ' changes been made ??
        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', " & _
                     "ADD, UPDATE or CLEAR these changes first!", _
                      MsgBoxStyle.Information, "Label Details")
            Return

        End If
        If gl_bChangesMade Then
            lTmp = MsgBox("Do you want to save changes made?", MsgBoxStyle.YesNoCancel, "Closing Labels File")

            If lTmp = vbCancel Then
                Return
            End If
            ' Closing goes on after Yes only once the save is done.
            If lTmp = vbYes Then
                mnuFileSave_Click(Me, e)
                If gl_bChangesMade Then Return
            End If
        End If

        ' Shown before EV_FILECLOSE.
        IdlePanel.Show()
        objEvent.bLabelDetailsManager(Me, EV_FILECLOSE)

    End Sub
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        '
        ' check for presence of unsaved file and close it

        Dim lTmp As Long = 0
        Dim objEvent As LabelDetailsEventsManager = New LabelDetailsEventsManager

        ' make sure linked item is changed / updated before exiting
        ' unsaved changes are not actually saved but no error message about this

        If pb_bDetailChangesMade Then
            MsgBox("You have made changes in 'Label Details', " & _
                    "ADD, UPDATE or CLEAR these changes first!", _
                     MsgBoxStyle.Information, "Label Details")
            Return

        End If

		' Any answer other than Yes or No, such as Cancel, leaves the form open. When this was
		' called from the Closing handler, that close has already been cancelled.
		If gl_bChangesMade Then
			lTmp = MsgBox("Changes made are not saved, do you want to save them?", MsgBoxStyle.YesNoCancel, "Label Tasks")
			If lTmp = vbNo Then         ''NO' means exit without saving the file
                objEvent.bLabelDetailsManager(Me, EV_FILECLOSE)
                ' Me.Close raises Closing again, so frmLabelTasks_Cancel runs once more. It
                ' cancels again and re-enters this handler for as long as gl_bChangesMade is still
                ' set.
                Me.Close()
            ElseIf lTmp = vbYes Then    'Yes to save it
                mnuFileSave_Click(Me, e)
                objEvent.bLabelDetailsManager(Me, EV_FILECLOSE)
                Me.Close()
            End If
		Else            'No changes in the File, so we can exit anyway
			' Reached only when gl_bChangesMade is False, so the Closing handler lets the forms
			' close. End then stops the process at once, and nothing after this line runs.
			Application.Exit()
			End
        End If
    End Sub

End Class
