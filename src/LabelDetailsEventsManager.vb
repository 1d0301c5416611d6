' Handles the detail-entry side of the label form. One dispatcher method takes an event code and
' resets, enables or validates the form's text boxes, menus and buttons. It works on module-level
' gl_ state shared with LabelListEventsManager: the master record array, its top index
' gl_lMasterFileMax, the file name and the change flags. Opening a file calls back into the cancel
' branch to clear the detail fields before the list is rebuilt and a row is selected. Validation
' branches show a message, focus the faulty box and return False. A barcode check-digit test and a
' pass-through unlock call sit alongside.
Option Strict Off
Option Explicit On

''' <summary>
''' Holds no fields, so every call works only through its parameters, the form's controls and the
''' shared gl_ globals.
''' </summary>
Public Class LabelDetailsEventsManager

    ''' <summary>
    ''' Dispatches on InterfaceEvent with Select Case and returns False only from the
    ''' EV_VALIDATE_ENTRY branches when input is rejected. Unknown event codes and every other
    ''' branch fall through to True. The method calls itself with EV_CANCEL during file open, so
    ''' that branch must stay safe to run on a form whose list is still being rebuilt.
    ''' </summary>
    Public Function bLabelDetailsManager(ByVal InterfaceForm As frmLabelTasks, ByVal InterfaceEvent As Long) As Boolean

        'Do not insert any code pertaining to Form. This will be handled by FormEvents

        Dim bPrintLabels As Boolean
        Dim n, m, nLen, nPos, iListRef, lNullCount, lFreemem, nFileLen, nCodeLen, iOutput, nPacksize As Long
        Dim iStart, iEnd As Long
        Dim sMsg1, sMsg2 As String
        Dim bDecimalPointFound As Boolean

        ' A fresh list manager is made on each call; it supplies the summary panel refresh, undo
        ' menu handling and list event dispatch used below.
        Dim objListEventsManager As LabelListEventsManager = New LabelListEventsManager()



        ' Reset per call so a decimal point found in one validation run cannot carry into the
        ' next.
        sMsg1 = Nothing
        sMsg2 = Nothing
        bDecimalPointFound = False
        bPrintLabels = False

        Select Case InterfaceEvent


            ' Brings the form back to a blank, no-file state with default option menus and an
            ' empty detail panel.
            Case EV_INITIALISE

                With InterfaceForm

                    ' If an earlier load grew the record capacity past the baseline, it is shrunk
                    ' back and the array reallocated, dropping its old contents.
                    If gl_MAX_RECORDS > gl_MAX_RECORDS_BASELINE Then
                        gl_MAX_RECORDS = gl_MAX_RECORDS_BASELINE
                        ReDim gl_sMasterFileArray(12, gl_MAX_RECORDS)
                    End If

                    System.Windows.Forms.Application.DoEvents()

                    ' Clears columns 1 to 12 of every row from 0 to gl_MAX_RECORDS inclusive;
                    ' column 0 is not touched by this loop.
                    For lNullCount = 0 To gl_MAX_RECORDS
                        For n = 1 To 12
                            gl_sMasterFileArray(n, lNullCount) = Nothing
                        Next
                    Next

                    gl_sFileName = Nothing
                    gl_bChangesMade = False
                    gl_bFileOpen = False
                    UpdateFileName(InterfaceForm, gl_sFileName)
                    ' -1 marks that the master array holds no records, so the first record added
                    ' goes to index 0.
                    gl_lMasterFileMax = -1
                    gl_bListEmpty = True
                    gl_bNullRowAdded = False
                    gl_bSelectionExists = False

                    .txtProductCode.Text = Nothing
                    .txtProductName.Text = Nothing
                    .txtPrice.Text = Nothing
                    .txtRSPrice.Text = Nothing
                    .txtPackSize.Text = Nothing
                    .txtBinLocation.Text = Nothing
                    .txtVAT.Text = Nothing
                    .txtBarcode.Text = Nothing
                    .txtPromoStart.Text = Nothing
                    .txtPromoEnd.Text = Nothing
                    ' A quantity of 1 is the default for a new entry rather than an empty box.
                    .txtQuantityToPrint.Text = "1"
                    .checkSelectedForPrinting.Checked = False
                    .ComboType.Refresh()
                    objListEventsManager.UpdateSummaryPanel(InterfaceForm)
                    .butt_Cancel.Enabled = False
                    .butt_Change.Enabled = False
                    gl_bChangeButtonClicked = False
                    .butt_Add.Enabled = True
                    .IdlePanel.Visible = False

                    .contextChangeAllSelect.Text = "Select All Labels For Printing"
                    .mnuEditSelectAll.Text = "Select All Labels For Printing"
                    .mnuOptionsBarcode.Checked = True
                    .mnuOptionsPackSize.Checked = True
                    .mnuOptionsUnitPricing.Checked = True
                    ' After the three option menus are forced on, the visibility lines below copy
                    ' their Checked state, so every optional field and summary label starts
                    ' visible.
                    .ComboType.SelectedIndex = 2
                    .DetailLabel3.Visible = .mnuOptionsUnitPricing.Checked
                    .DetailLabel4.Visible = .mnuOptionsUnitPricing.Checked
                    .txtBarcode.Visible = .mnuOptionsBarcode.Checked
                    .DetailLabel7.Visible = .mnuOptionsBarcode.Checked
                    .lblSummaryBarcode.Visible = .mnuOptionsBarcode.Checked
                    .txtPackSize.Visible = .mnuOptionsPackSize.Checked
                    .lblSummaryPackSize.Visible = .mnuOptionsPackSize.Checked
                    .txtProductName.Focus()
                    .pb_bDetailChangesMade = False
                End With


            ' Sets up the first screen before any file is loaded, so only New, Open and Exit stay
            ' usable on the File menu.
            Case EV_STARTUP

                With InterfaceForm

                    'For partial draw

                    .IdlePanel.Show()

                    ' In the demo build the evaluation picture replaces the product picture.
                    If gl_bIsDemo Then
                        .EvaluationPicture.Visible = True
                        .ProductPicture.Visible = False
                    End If

                    ' Edit and Options are disabled because there is no list to act on yet;
                    ' ManageUndo(False) puts the undo items in their off state too.
                    .mnuEdit.Enabled = False
                    objListEventsManager.ManageUndo(False)
                    .mnuOptions.Enabled = False
                    .mnuFile.Enabled = True
                    .mnuFileNew.Enabled = True
                    .mnuFileExit.Enabled = True
                    .mnuFileOpen.Enabled = True
                    .mnuFileSaveAs.Enabled = False
                    .mnuFileSave.Enabled = False
                    .mnuFileMerge.Enabled = False
                    .mnuFileClose.Enabled = False
                    .mnuFilePrint.Enabled = False
                    .pb_bDetailChangesMade = False

                    ' With interactive help on, help01 is drawn and the message queue pumped
                    ' before help00 appears, so the two show one after the other.
                    If gl_bHelpOn = True Then
                        .mnuHelpInterractiveHelp.Checked = True
                        .buttHelpOff.Visible = True
                        .help01.Visible = True
                        System.Windows.Forms.Application.DoEvents()
                        .help00.Visible = True
                    End If

                End With


            ' Runs after a file has been loaded into the master array and turns on the menus that
            ' need an open file.
            Case EV_FILEOPEN

                With InterfaceForm

                    .mnuEdit.Enabled = True
                    objListEventsManager.ManageUndo(False)
                    .mnuFileSave.Enabled = True
                    .mnuFileSaveAs.Enabled = True
                    .mnuFileClose.Enabled = True
                    .mnuFileMerge.Enabled = True
                    .mnuOptions.Enabled = True
                    .mnuFilePrint.Enabled = True
                    System.Windows.Forms.Application.DoEvents()
                    .IdlePanel.Hide()
                    System.Windows.Forms.Application.DoEvents()
                    .mnuToolsExport.Enabled = True
                    ' The freshly loaded data counts as unchanged until the user edits it.
                    gl_bChangesMade = False

                    .mnuOptionsAutoSave.Enabled = True

                    UpdateFileName(InterfaceForm, gl_sFileName)
                    gl_bNullRowAdded = False
                    objListEventsManager.ManageUndo(False)


                    ' A non-negative gl_lMasterFileMax means at least one record loaded, so the
                    ' first row becomes the remembered selection.
                    If gl_lMasterFileMax >= 0 Then
                        gl_lLastReferencedItem = 0
                    End If

                    ' Clears the detail fields and buttons before the list is rebuilt from the
                    ' loaded records.
                    bLabelDetailsManager(InterfaceForm, EV_CANCEL)
                    objListEventsManager.ListEventsManager(InterfaceForm, EV_LIST_INITIALISE)
                    gl_bFileOpen = True

                    System.Windows.Forms.Application.DoEvents()
                    ' With records present, row 0 is selected in the grid and the list manager is
                    ' told so, which moves that record's data into the detail fields; an empty
                    ' list just gets the cleared detail panel again.
                    If Not gl_bListEmpty Then
                        .mnuToolsExport.Enabled = True
                        .SelectedLabelsGrid.Select(0)
                        objListEventsManager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECT)
                    Else
                        bLabelDetailsManager(InterfaceForm, EV_CANCEL)
                    End If

                    System.Windows.Forms.Application.DoEvents()
                    .txtProductName.Focus()
                    System.Windows.Forms.Application.DoEvents()
                    .pb_bDetailChangesMade = False

                    ' The help intro dialog is shown modally once per form, guarded by
                    ' pb_bHelpMessageOccurred; later opens only set pb_bHelpContextOn.
                    If gl_bHelpOn Then
                        System.Windows.Forms.Application.DoEvents()
                        If Not .pb_bHelpMessageOccurred Then
                            Dim new_help_form As frmHelpIntro = New frmHelpIntro()
                            new_help_form.ShowDialog()
                            .pb_bHelpMessageOccurred = True
                        End If
                        .pb_bHelpContextOn = True
                    End If

                End With


            ' After a save, both the global and form-level change flags are cleared and the shown
            ' file name is refreshed.
            Case EV_FILESAVE


                gl_bChangesMade = False
                UpdateFileName(gl_hMainFormHandle, gl_sFileName)
                InterfaceForm.pb_bDetailChangesMade = False


            ' Returns the menus to the no-file state, resets the window title, then empties the
            ' master array.
            Case EV_FILECLOSE

                With InterfaceForm

                    If (gl_bHelpOn = True) Then
                        .Help11.Visible = False
                    End If

                    .mnuEdit.Enabled = False
                    objListEventsManager.ManageUndo(False)
                    .mnuFileSave.Enabled = False
                    .mnuFileSaveAs.Enabled = False
                    .mnuFileClose.Enabled = False
                    .mnuFileNew.Enabled = True
                    .mnuFileOpen.Enabled = True
                    .mnuFileMerge.Enabled = False
                    .mnuOptions.Enabled = False


                    .mnuToolsExport.Enabled = False
                    .mnuFilePrint.Enabled = False

                    gl_sFileName = Nothing


                    gl_bNullRowAdded = False
                    .pb_bDetailChangesMade = False
                    .Text = gl_sApplicationName

                End With

                ' As in EV_INITIALISE, enlarged capacity is cut back to the baseline before
                ' clearing.
                If gl_MAX_RECORDS > gl_MAX_RECORDS_BASELINE Then
                    gl_MAX_RECORDS = gl_MAX_RECORDS_BASELINE
                    ReDim gl_sMasterFileArray(12, gl_MAX_RECORDS)
                End If

                ' DoEvents after each row keeps the form responsive while a large array is
                ' emptied.
                For lNullCount = 0 To gl_MAX_RECORDS
                    For n = 1 To 12
                        gl_sMasterFileArray(n, lNullCount) = Nothing
                    Next
                    System.Windows.Forms.Application.DoEvents()
                Next

                ' These flags together mark the list empty and no file open, the state EV_FILEOPEN
                ' expects to replace.
                gl_bListEmpty = True
                gl_lMasterFileMax = -1
                gl_bFileOpen = False
                gl_bChangesMade = False
                gl_sFileName = Nothing
                InterfaceForm.pb_bDetailChangesMade = False


            ' Product name is the only required text field; an empty name is rejected.
            Case EV_VALIDATE_ENTRY0

                With InterfaceForm
                    If Len(.txtProductName.Text) = 0 Then
                        EntryError("You Must Enter Product Name!")
                        .txtProductName.Focus()
                        Return False
                    End If
                End With


            ' Checks the WS price. Empty input becomes "0.00" and is accepted at once. Otherwise
            ' the text must be digits with an optional "." followed by exactly two digits, and the
            ' value must not exceed 999.99.
            Case EV_VALIDATE_ENTRY1

                With InterfaceForm

                    ' Leading spaces are passed over, so " 12.50" reads as "12.50".
                    .txtPrice.Text = LTrim(.txtPrice.Text)
                    nLen = Len(.txtPrice.Text)
                    If nLen = 0 Then
                        .txtPrice.Text = "0.00"
                        Return True

                        ' v1.6012 Take out  leading spaces Or other non numeric characters

                    End If

                    ' Finds the first gl_WHITE_SPACE character; if none is found the loop leaves n
                    ' at nLen + 1.
                    For n = 1 To nLen
                        If Mid(.txtPrice.Text, n, 1) = gl_WHITE_SPACE Then Exit For
                    Next

                    ' Anything from the first gl_WHITE_SPACE onwards is dropped, so "12.50 each"
                    ' is cut to "12.50" before the character checks.
                    If n <= nLen Then
                        .txtPrice.Text = Left(.txtPrice.Text, n - 1)
                        nLen = Len(.txtPrice.Text)
                    End If

                    'Now that the extraneous data has been removed, perform more
                    'general data validation
                    For n = 1 To Len(.txtPrice.Text)
                        ' Each character must pass IsNumeric on its own or be ".", so letters or a
                        ' sign reject the entry.
                        If Not IsNumeric(Mid(.txtPrice.Text, n, 1)) And Not Mid(.txtPrice.Text, n, 1) = "." Then
                            EntryError("Product WS Price Missing or Incorrect")
                            .txtPrice.Focus()
                            Return False
                        End If
                    Next

                    nLen = Len(.txtPrice.Text)
                    For n = 1 To nLen
                        If Mid(.txtPrice.Text, n, 1) = "." Then
                            ' A "." must be the third character from the end. In "12.50" (length
                            ' 5) the point is at 3 and 3 + 2 = 5, so it passes. "12.5" (length 4)
                            ' and "1.2.3" both fail on their first point.
                            If Not nLen = n + 2 Then
                                EntryError("Invalid WS Price Entry! Price Must Have 2 Decimal Places!")
                                .txtPrice.Focus()
                                Return False
                            End If
                            bDecimalPointFound = True
                        End If
                    Next

                    If n = nLen Then
                        If nLen > 3 Then
                            EntryError("WS Price Too Large, Must Be 999.99 or Less!")
                            .txtPrice.Focus()
                            Return False
                        End If
                    End If

                    ' A whole number gets ".00" added, so "12" is stored as "12.00".
                    If bDecimalPointFound = False Then
                        .txtPrice.Text = .txtPrice.Text & ".00"
                    End If

                    ' This catches values such as "1000", which becomes "1000.00" and reads as
                    ' 1000, above 999.99.
                    If Val(.txtPrice.Text) > 999.99 Then
                        EntryError("WS Price Too Large, Must Be 999.99 or Less!")
                        .txtPrice.Focus()
                        Return False
                    End If

                End With


            ' Same steps and limits as the WS price branch, applied to the RS price box.
            Case EV_VALIDATE_ENTRY2

                With InterfaceForm

                    'Function to validate the data input for "RS Price"

                    ' Leading spaces are passed over, so " 12.50" reads as "12.50".
                    .txtRSPrice.Text = LTrim(.txtRSPrice.Text)
                    nLen = Len(.txtRSPrice.Text)
                    If nLen = 0 Then
                        .txtRSPrice.Text = "0.00"
                        Return True

                        ' v1.6012 Take out  leading spaces Or other non numeric characters

                    End If

                    ' Truncation at the first gl_WHITE_SPACE works as in the WS price branch.
                    For n = 1 To nLen
                        If Mid(.txtRSPrice.Text, n, 1) = gl_WHITE_SPACE Then Exit For
                    Next

                    If n <= nLen Then
                        .txtRSPrice.Text = Left(.txtRSPrice.Text, n - 1)
                        nLen = Len(.txtRSPrice.Text)
                    End If

                    'Now that the extraneous data has been removed, perform more
                    'general data validation
                    For n = 1 To Len(.txtRSPrice.Text)
                        If Not IsNumeric(Mid(.txtRSPrice.Text, n, 1)) And Not Mid(.txtRSPrice.Text, n, 1) = "." Then
                            EntryError("Product RS Price Missing or Incorrect")
                            .txtRSPrice.Focus()
                            Return False
                        End If
                    Next

                    nLen = Len(.txtRSPrice.Text)
                    For n = 1 To nLen
                        ' The point must again be third from the end, so "5.5" is rejected and
                        ' "5.50" kept.
                        If Mid(.txtRSPrice.Text, n, 1) = "." Then
                            If Not nLen = n + 2 Then
                                EntryError("Invalid RS Price Entry! Price Must Have 2 Decimal Places!")
                                .txtRSPrice.Focus()
                                Return False
                            End If
                            bDecimalPointFound = True
                        End If
                    Next

                    If n = nLen Then
                        If nLen > 3 Then
                            EntryError("RS Price Too Large, Must Be 999.99 or Less!")
                            .txtRSPrice.Focus()
                            Return False
                        End If
                    End If

                    If bDecimalPointFound = False Then
                        .txtRSPrice.Text = .txtRSPrice.Text & ".00"
                    End If

                    ' The upper limit matches the WS price: 999.99.
                    If Val(.txtRSPrice.Text) > 999.99 Then
                        EntryError("RS Price Too Large, Must Be 999.99 or Less!")
                        .txtRSPrice.Focus()
                        Return False
                    End If


                End With


            ' Validates VAT with the same steps as the prices, except the upper limit is 99.99.
            Case EV_VALIDATE_ENTRY3


                With InterfaceForm

                    ' Leading spaces are passed over, so " 12.50" reads as "12.50".
                    .txtVAT.Text = LTrim(.txtVAT.Text)
                    nLen = Len(.txtVAT.Text)
                    If nLen = 0 Then
                        .txtVAT.Text = "0.00"
                        Return True

                        ' v1.6012 Take out  leading spaces Or other non numeric characters

                    End If

                    ' Text after the first gl_WHITE_SPACE is discarded here too.
                    For n = 1 To nLen
                        If Mid(.txtVAT.Text, n, 1) = gl_WHITE_SPACE Then Exit For
                    Next

                    If n <= nLen Then
                        .txtVAT.Text = Left(.txtVAT.Text, n - 1)
                        nLen = Len(.txtVAT.Text)
                    End If


                    For n = 1 To Len(.txtVAT.Text)
                        If Not IsNumeric(Mid(.txtVAT.Text, n, 1)) And Not Mid(.txtVAT.Text, n, 1) = "." Then
                            EntryError("VAT Missing or Incorrect")
                            .txtVAT.Focus()
                            Return False
                        End If
                    Next

                    nLen = Len(.txtVAT.Text)

                    For n = 1 To nLen
                        If Mid(.txtVAT.Text, n, 1) = "." Then
                            ' Exactly two digits must follow the point, so "17.5" is rejected and
                            ' "17.50" kept.
                            If Not nLen = n + 2 Then
                                EntryError("Invalid VAT Entry! Price Must Have 2 Decimal Places!")
                                .txtVAT.Focus()
                                Return False
                            End If
                            bDecimalPointFound = True
                        End If
                    Next

                    If n = nLen Then
                        If nLen > 3 Then
                            EntryError("VAT Too Large, Must Be 99.99 or Less!")
                            .txtVAT.Focus()
                            Return False
                        End If
                    End If

                    If bDecimalPointFound = False Then
                        .txtVAT.Text = .txtVAT.Text & ".00"
                    End If

                    ' "100" becomes "100.00", which is over 99.99 and so rejected.
                    If Val(.txtVAT.Text) > 99.99 Then
                        EntryError("VAT Too Large, Must Be 99.99 or Less!")
                        .txtVAT.Focus()
                        Return False
                    End If

                End With


            ' Promo dates are optional; a non-empty start must pass IsNumeric as a whole, as with
            ' the example 150604 in the message.
            Case EV_VALIDATE_ENTRY4

                With InterfaceForm
                    If Len(.txtPromoStart.Text) > 0 Then
                        If Not IsNumeric(.txtPromoStart.Text) Then
                            EntryError("Promo Start must be numeric, like this : 150604")
                            .txtPromoStart.Focus()
                            Return False
                        End If
                    End If
                End With


            ' The promo end date follows the same optional numeric rule as the start date.
            Case EV_VALIDATE_ENTRY5

                With InterfaceForm
                    If Len(.txtPromoEnd.Text) > 0 Then
                        If Not IsNumeric(.txtPromoEnd.Text) Then
                            EntryError("Promo End must be numeric, like this : 250804")
                            .txtPromoEnd.Focus()
                            Return False
                        End If
                    End If
                End With


            ' Empties the detail fields, returns the buttons to add mode and sets the pending list
            ' action to gl_iNewItem, then reselects a grid row if the list has records.
            Case EV_CANCEL

                'Insurance Against paramater errors
                With InterfaceForm

                    .txtProductCode.Text = Nothing
                    .txtProductName.Text = Nothing
                    .txtPrice.Text = Nothing
                    .txtRSPrice.Text = Nothing
                    .txtBinLocation.Text = Nothing
                    .txtBarcode.Text = Nothing
                    .txtQuantityToPrint.Text = "1"
                    .txtPackSize.Text = Nothing
                    .txtVAT.Text = Nothing
                    .txtPromoStart.Text = Nothing
                    .txtPromoEnd.Text = Nothing
                    .checkSelectedForPrinting.Checked = False

                    objListEventsManager.UpdateSummaryPanel(InterfaceForm)

                    .butt_Add.Enabled = True
                    .butt_Change.Enabled = False
                    .butt_Cancel.Enabled = False
                    gl_bSelectionExists = False
                    gl_iListAddition = gl_iNewItem
                    gl_bChangeButtonClicked = False
                    .txtProductName.Focus()

                    ' With no records there is no grid row to select, so the method stops here.
                    If gl_bListEmpty Then
                        Return True
                    End If

                    ' When a blank row has been added after the last record, the grid is moved to
                    ' that row at gl_lMasterFileMax + 1, one past the last record index.
                    If gl_bNullRowAdded Then
                        .SelectedLabelsGrid.UnSelect(gl_lLastReferencedItem)
                        .SelectedLabelsGrid.CurrentRowIndex = gl_lMasterFileMax + 1
                        .SelectedLabelsGrid.Select((gl_lMasterFileMax + 1))
                    Else
                        ' Otherwise the grid returns to the record last worked on, held in
                        ' gl_lLastReferencedItem.
                        .SelectedLabelsGrid.CurrentRowIndex = gl_lLastReferencedItem
                        .SelectedLabelsGrid.Select(gl_lLastReferencedItem)
                    End If

                End With
        End Select

        ' Reached by every branch that did not reject input, including unknown event codes.
        Return True

    End Function

    ''' <summary>
    ''' Shows a modal exclamation box titled "Label Tasks"; callers move focus to the faulty box
    ''' only after it is dismissed.
    ''' </summary>
    Public Sub EntryError(ByVal sErrMsg As String)

        MsgBox(sErrMsg, vbExclamation, "Label Tasks")
    End Sub

    ''' <summary>
    ''' Checks a barcode's last character against a check digit worked out from the characters
    ''' before it. A numeric value of zero is rejected, anything that Val reads below 999 is
    ''' accepted unchecked, and longer codes must match the computed digit.
    ''' </summary>
    Public Function CalculateCheckDigit(ByVal sBarcode As String) As Boolean

        ' Function to calculate the barcode check digit
        Dim n, iCheckDigit As Long
        Dim nAdd, nCode As Long
        Dim nOdd, nEven As Long
        Dim sSubString As String
        Dim sTest As String

        sTest = Nothing
        sSubString = Nothing
        Dim sCheck As String = Nothing
        nAdd = 0
        nEven = 0
        nOdd = 0
        iCheckDigit = 0

        ' Numeric text that reads as zero, such as "0000", is rejected outright.
        If IsNumeric(sBarcode) And Val(sBarcode) = 0 Then
            Return False

        End If


        ' Val reads only the leading numeric part, so short codes and text with no leading digits,
        ' such as "ABC", read below 999 and pass with no check.
        If Val(sBarcode) < 999 Then
            Return True
        End If

        ' The body is every character but the last; the last character is the check digit that the
        ' result is compared against.
        sSubString = Mid(sBarcode, 1, Len(sBarcode) - 1)
        sCheck = Right(sBarcode, 1)

        If Len(sSubString) > 0 Then
            ' Positions are counted from the left of the body, even though the loop walks from
            ' right to left.
            For n = Len(sSubString) To 1 Step -1
                nCode = Val(Mid(sSubString, n, 1))
                ' Int(n / 2) equals n / 2 only for even n, so even positions add to nEven and odd
                ' positions to nOdd.
                If Int(n / 2) = (n / 2) Then nEven += nCode Else nOdd += nCode
            Next n
            ' Even-position digits are weighted 3 and odd ones 1. For body "1234": nOdd = 1 + 3 =
            ' 4 and nEven = 2 + 4 = 6, giving nAdd = 18 + 4 = 22.
            nAdd = (nEven * 3) + nOdd
            ' For a positive nAdd this is the amount needed to reach the next multiple of 10. With
            ' 22: (21 Mod 10) + 1 = 2, so the digit is 8 and "12348" passes. A total of 60 gives
            ' (59 Mod 10) + 1 = 10 and a digit of 0.
            iCheckDigit = 10 - (((nAdd - 1) Mod 10) + 1)
            ' Str puts a sign position before a non-negative number; when that character is
            ' gl_WHITE_SPACE only the digit is kept, so it can be compared with the one-character
            ' sCheck.
            sTest = Str(iCheckDigit)
            If Left(sTest, 1) = gl_WHITE_SPACE Then sTest = Right(sTest, 1)

            ' The comparison is on text, so the barcode's last character must be that exact digit.
            If sTest = sCheck Then
                Return True
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Passes the security form to another object and returns its answer unchanged.
    ''' </summary>
    Function bCodeUnlockByProxy(ByVal unlockFormHandle As frmSecurity) As Boolean

        Dim objSofwareUnlock As New QuickSort()

        ' The answer comes entirely from bUnlockByProxyB on a new QuickSort instance; this
        ' function adds no checks of its own.
        bCodeUnlockByProxy = objSofwareUnlock.bUnlockByProxyB(unlockFormHandle)

    End Function

End Class
