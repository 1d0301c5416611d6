''' <summary>
''' A form that lets the user pick a CSV file and loads its rows into the shared master record
''' array, reading the file three times. The first pass samples up to six lines to find how many
''' columns there are, the second counts records and drives the progress bar, and the third checks
''' each record and copies accepted ones into gl_sMasterFileArray. Rejected rows are written to
''' ImportError.txt in the application path; that file is deleted when nothing was logged, and
''' otherwise the user is offered a view of it. The Next button sets bDoingImport around bDoImport
''' so that Cancel can ask before closing files in the middle of an import. After a successful
''' import the label list is reinitialised through LabelListEventsManager and the form closes.
''' </summary>
Public Class frmImport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only while bDoImport is running from the Next button, and read by the Cancel handler to
    ''' decide whether to ask before closing.
    ''' </summary>
    Public bDoingImport As Boolean = False

    Private Sub butt_CancelAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_CancelAction.Click
        If bDoingImport Then
            Dim idShowMessage As Integer
            idShowMessage = MsgBox("You are currently importing a file into Label Tasks, do you really want to quit this operation?", MsgBoxStyle.YesNo, "Quit Import")
            If idShowMessage = MsgBoxResult.No Then Exit Sub
            ' FileClose with no arguments closes every file opened with FileOpen, including the
            ' problem file.
            FileClose()
        End If
        Me.Close()
    End Sub

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        ' 300 is the compact height; the Next handler widens the form to 383 while an import runs
        ' and sets it back to 300 afterwards.
        Me.Height = 300
        Me.Update()
        Application.DoEvents()
        Me.Show()
        optMSExcel.Checked = True
    End Sub

    Private Sub butt_ImportHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_ImportHelp.Click
        Dim fHelpForm As New frmRtfHelpGuide
        ' Sets the shared help context to the import value before the modal dialog opens;
        ' ShowDialog does not dispose the form, hence the Dispose after it.
        gl_RTF_CONTEXT = gl_IMPORT_RTF
        fHelpForm.ShowDialog()
        fHelpForm.Dispose()

    End Sub

    Private Sub butt_NextAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_NextAction.Click
        Dim bValidFile As Boolean = False
        Dim idSimpleReply As Integer = 0


        ' Cleared first so a path from an earlier run cannot be imported again if the dialog is
        ' cancelled.
        gl_sImportFile = Nothing

        ' Both buttons stay disabled during the dialog and the import so neither handler can run
        ' again, and they are re-enabled at the end on every path through this method.
        butt_ImportHelp.Enabled = False
        butt_NextAction.Enabled = False
        ImportFileDialog.CheckFileExists = True
        ' The pattern left in FileName is what remains if the user cancels, which is why the test
        ' below rejects "*.CSV"; "C:\data\stock.csv" passes, while "*.csv" and "notes.txt" both
        ' fail.
        ImportFileDialog.FileName = "*.csv"
        ImportFileDialog.Title = "File To Import"
        ImportFileDialog.ShowDialog()
        Try
            gl_sImportFile = ImportFileDialog.FileName
            ' And does not short-circuit, but Right on a string shorter than four characters just
            ' returns the whole string, so every part can be evaluated safely.
            If Len(gl_sImportFile) > 0 And Not UCase(gl_sImportFile) = "*.CSV" And UCase(Microsoft.VisualBasic.Right(gl_sImportFile, 4)) = ".CSV" Then
                bValidFile = True
            End If
        Catch e1 As Exception
            If Len(gl_sImportFile) > 0 And Not UCase(gl_sImportFile) = "*.CSV" And UCase(Microsoft.VisualBasic.Right(gl_sImportFile, 4)) = ".CSV" Then
                bValidFile = True
            End If
        End Try
        ImportFileDialog.Dispose()
        If bValidFile = True Then
            idSimpleReply = MsgBox("About to Import file " & sExtractFileName(gl_sImportFile) & ", do you want to continue?", MsgBoxStyle.YesNo, "About to import..")
            If idSimpleReply = MsgBoxResult.Yes Then
                Me.Update()
                Application.DoEvents()
                Me.Height = 383
                bDoingImport = True
                ' bDoImport returns True even when some rows were rejected, so the list is
                ' reinitialised whenever the run reached its end.
                If bDoImport() Then
                    bDoingImport = False
                    System.Windows.Forms.Application.DoEvents()
                    Me.Hide()
                    Dim LL As New LabelListEventsManager
                    LL.ListEventsManager(gl_hMainFormHandle, EV_LIST_INITIALISE)
                    Me.Close()
                End If
                ' Cleared on both outcomes so a later Cancel closes without asking.
                bDoingImport = False
            End If
            If Me.Height = 383 Then Me.Height = 300
        End If
        butt_ImportHelp.Enabled = True
        butt_NextAction.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns False when the column check fails, when the master array cannot grow, or when any
    ''' exception occurs; s(0) to s(10) hold the eleven fixed columns of one record.
    ''' </summary>
    Private Function bDoImport() As Boolean
        Dim s(10) As String
        Dim bDecimalFound As Boolean
        Dim l_activeFile As Integer = 0
        Dim lRecNo As Long = 0
        Dim lReplyError As Long = 0
        Dim lRecordCount As Long
        Dim nCntr As Long
        Dim iLen As Integer
        Dim iChar As Integer
        Dim lLen As Long
        Dim lRecs As Long
        Dim fLabelDtls As New LabelDetailsEventsManager
        Dim fLabelList As New LabelListEventsManager
        Dim bDoHeader As Boolean = False
        Dim bValidRec As Boolean = False
        Dim lErrorFileNo As Long = 0
        Dim dFileBytes As Double
        Dim dBytesRead As Double
        Dim sImportData As String = Nothing
        Dim lOffset As Integer = 0
        Dim bInQuotes As Boolean = False
        Dim lMaxOffset As Integer = 0

        Application.DoEvents()


        '*******************************************
        'Any changes have to be undone for an import
        'to take sense.
        '*******************************************
        fLabelList.bInvokeUndoActions()


        Try

            ' FreeFile returns the next unused file number, so each FileOpen gets its own channel.
            l_activeFile = FreeFile()
            FileOpen(l_activeFile, gl_sImportFile, OpenMode.Input)

            lErrorFileNo = FreeFile()
            ' OpenMode.Output replaces any problem file left by an earlier import.
            FileOpen(lErrorFileNo, gl_sThisAppPath & "ImportError.txt", OpenMode.Output)
            PrintLine(lErrorFileNo, "Import CSV Problems were as follows...")
            PrintLine(lErrorFileNo, "")

            dFileBytes = FileLen(gl_sImportFile)
            ProgressBar.Value = 0
            lblFilePath.Text = "Validating File : " & gl_sImportFile
            lRecordCount = 0
            ' Sampling pass: for each line, counts the commas that lie outside double quotes, each
            ' quote toggling the in-quotes state, and keeps the highest count in lMaxOffset.
            Do Until EOF(l_activeFile)
                lOffset = 0
                sImportData = LineInput(l_activeFile)
                ' Reset at the start of each line so an unbalanced quote cannot hide the commas of
                ' the next line.
                If bInQuotes = True Then bInQuotes = False
                For lLen = 1 To Len(sImportData)
                    If Mid(sImportData, lLen, 1) = "," Then
                        If bInQuotes = False Then lOffset = lOffset + 1
                    Else
                        If Mid(sImportData, lLen, 1) = Chr(34) Then
                            If bInQuotes = True Then
                                bInQuotes = False
                            Else
                                bInQuotes = True
                            End If
                        End If
                    End If
                Next
                If lOffset > lMaxOffset Then lMaxOffset = lOffset
                lRecordCount = lRecordCount + 1
                ' The count is tested after it is incremented, so the loop reads at most six
                ' lines; after the sixth, lRecordCount is 6 and the loop exits.
                If lRecordCount > 5 Then Exit Do
            Loop
            FileClose(l_activeFile)

            ' Fewer than ten commas means fewer than eleven columns; the import file is already
            ' closed here, so only the problem file needs closing.
            If lMaxOffset < 10 Then
                MsgBox("CSV File not in correct style, please see Import Help in the Help menu of Label Tasks.", MsgBoxStyle.Critical, "CSV Import Style Incorrect")
                FileClose(lErrorFileNo)
                Return False
            Else
                ' Turns the comma count into the number of columns beyond the eleventh: 13 commas
                ' mean 14 columns, so lMaxOffset becomes 3, while exactly 10 commas give 0.
                If lMaxOffset > 10 Then
                    lMaxOffset = lMaxOffset - 10
                ElseIf lMaxOffset = 10 Then
                    lMaxOffset = 0
                End If
            End If

            l_activeFile = FreeFile()
            FileOpen(l_activeFile, gl_sImportFile, OpenMode.Input)
            ' Counting pass: Input reads one comma-delimited field at a time and honours quotes,
            ' so each record takes 11 + lMaxOffset reads and a quoted comma stays inside its
            ' field.
            Do Until EOF(l_activeFile)
                For lLen = 0 To 10
                    Input(l_activeFile, s(lLen))
                    dBytesRead = dBytesRead + Microsoft.VisualBasic.Len(s(lLen))
                Next lLen
                For lLen = 1 To lMaxOffset
                    Input(l_activeFile, sImportData)
                    If Microsoft.VisualBasic.Len(sImportData) > 0 Then
                        ' Extra columns are trimmed and appended with no separator: s(10) "Red"
                        ' followed by " Wine " gives "RedWine".
                        s(10) = s(10) & sImportData.Trim(" ")
                    End If

                Next
                lRecs = lRecs + 1
                ' Adds 11 per record on top of the field text so the running total tracks dFileBytes,
                ' the file length in bytes.
                dBytesRead = dBytesRead + 11
                If dBytesRead > 0 And dFileBytes > 0 Then
                    ProgressBar.Value = CInt((dBytesRead / dFileBytes) * 100)
                Else
                    ProgressBar.Value = 100
                End If
                Application.DoEvents()
            Loop
            FileClose(l_activeFile)

            '**************************************
            'First need to set the record array size
            '**************************************
            If ((lRecs + gl_lMasterFileMax) > gl_MAX_RECORDS) Then
                ' ReDim without Preserve empties the array, so the existing rows 0 to
                ' gl_lMasterFileMax are copied to gl_sTempStoreArray and copied back after the
                ' resize.
                Try
                    ReDim gl_sTempStoreArray(12, gl_lMasterFileMax)
                    For lRecNo = 0 To gl_lMasterFileMax
                        For lLen = 0 To 12
                            gl_sTempStoreArray(lLen, lRecNo) = gl_sMasterFileArray(lLen, lRecNo)
                        Next lLen
                        Application.DoEvents()
                    Next lRecNo
                    ' The new capacity is the baseline plus the old capacity plus the incoming
                    ' count; with a capacity of 1000 and 300 new records it becomes baseline +
                    ' 1300.
                    gl_MAX_RECORDS = gl_MAX_RECORDS_BASELINE + (gl_MAX_RECORDS + lRecs)
                    ReDim gl_sMasterFileArray(12, gl_MAX_RECORDS)

                    For lRecNo = 0 To gl_lMasterFileMax
                        For lLen = 0 To 12
                            gl_sMasterFileArray(lLen, lRecNo) = gl_sTempStoreArray(lLen, lRecNo)
                        Next lLen
                        Application.DoEvents()
                    Next lRecNo
                    ' Shrinks the temporary array once the copy back is done, so it holds no
                    ' second copy of the records.
                    ReDim gl_sTempStoreArray(12, 1)

                Catch e1 As Exception
                    ' A failed resize, for instance from lack of memory, ends the import; the
                    ' wording depends on whether records are already loaded, and FileClose closes
                    ' the problem file as well.
                    If gl_lMasterFileMax = 0 Then
                        MsgBox("Not enough memory to import a file with " & Str(lRecs) & " records in it!", MsgBoxStyle.Critical, "Memory Full")
                    Else
                        MsgBox("Not enough memory to import a file with " & Str(lRecs) & " records in it, close the currently open file and try importing again.", MsgBoxStyle.Critical, "Memory Full")
                    End If
                    FileClose()
                    Return False
                End Try
            End If
            lblFilePath.Text = "Importing " & Str(lRecs) & " Records Of " & sExtractFileName(gl_sImportFile)

            ' Third pass: reads every record again and validates and stores it.
            l_activeFile = FreeFile()
            FileOpen(l_activeFile, gl_sImportFile, OpenMode.Input)

            ProgressBar.Value = 0

            Do Until EOF(l_activeFile)
                Application.DoEvents()

                For lLen = 0 To 10
                    Input(l_activeFile, s(lLen))
                Next lLen
                ' Columns beyond the eleventh are joined onto s(10), as when counting, so the next
                ' record starts at its own first column.
                For lLen = 1 To lMaxOffset
                    Input(l_activeFile, sImportData)
                    If Microsoft.VisualBasic.Len(sImportData) > 0 Then
                        s(10) = s(10) & sImportData.Trim(" ")
                    End If
                Next
                ' The slot is claimed before checking; a rejected row decrements the counter
                ' again, so gl_lMasterFileMax always points at the last accepted record and the
                ' next row reuses a rejected slot.
                gl_lMasterFileMax = gl_lMasterFileMax + 1
                ' nCntr is the 1-based record number used in each line of the problem file.
                nCntr = nCntr + 1
                If nCntr > 0 And lRecs > 0 Then
                    ProgressBar.Value = CInt((nCntr / lRecs) * 100)
                Else
                    ProgressBar.Value = 100
                End If

                If (Len(s(0)) <= 8) And (IsNumeric(s(0))) And (Len(s(1)) <= 8) And Len(s(2)) <= 37 And Len(s(3)) <= 5 And Len(s(4)) <= 6 And Len(s(5)) <= 6 And Len(s(6)) <= 1 And Len(s(7)) <= 5 And Len(s(8)) <= 10 And Len(s(9)) <= 6 And Len(s(10)) <= 35 Then
                    bValidRec = True
                    If Len(s(10)) > 35 Then
                        ' Description is written to column 0 first; if the row is rejected below,
                        ' the slot is released and the next accepted row overwrites it.
                        gl_sMasterFileArray(0, gl_lMasterFileMax) = Mid(s(10), 1, 35).Trim(" ")
                    Else
                        gl_sMasterFileArray(0, gl_lMasterFileMax) = s(10).Trim(" ")
                    End If
                    '*******************************
                    'place decimal points in prices
                    '*******************************
                    If Len(s(0)) > 0 Then
                        ' Normalises the WS price to two decimals: "12" becomes "12.00", and
                        ' "12.5" (length 4, dot at 3, 4 = 3 + 1) becomes "12.50".
                        s(0) = s(0).Trim(" ")
                        bDecimalFound = False
                        iLen = Len(s(0))
                        For iChar = 1 To iLen
                            If Mid(s(0), iChar, 1) = "." Then
                                ' "12.345" has length 6 with the dot at 3, so it matches neither 5
                                ' nor 4 and the row is rejected.
                                If iLen <> iChar + 2 Then
                                    If iLen = iChar + 2 - 1 Then
                                        s(0) = s(0) & "0"
                                    Else
                                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column A - WS Price Invalid, must have two decimal places")
                                        bDoHeader = True
                                        bValidRec = False
                                    End If
                                End If

                                bDecimalFound = True
                                Exit For
                            End If
                        Next
                        If bDecimalFound = False Then
                            s(0) = s(0) & ".00"
                        End If
                    Else
                        ' An empty price is stored as "0.00".
                        s(0) = "0.00"
                    End If

                    If Len(s(1)) > 0 Then
                        s(1) = s(1).Trim(" ")
                        bDecimalFound = False
                        iLen = Len(s(1))
                        For iChar = 1 To iLen
                            If Mid(s(1), iChar, 1) = "." Then
                                If iLen <> iChar + 2 Then
                                    If iLen = iChar + 2 - 1 Then
                                        s(1) = s(1) & "0"
                                    Else
                                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column B - RS Price Invalid, must have two decimal places")
                                        bDoHeader = True
                                        bValidRec = False
                                    End If
                                End If

                                bDecimalFound = True
                                Exit For
                            End If
                        Next
                        If bDecimalFound = False Then
                            s(1) = s(1) & ".00"
                        End If
                    Else
                        s(1) = "0.00"
                    End If
                    s(3) = s(3).Trim(" ")
                    '                Action Strip VAT field and handle accordingly.
                    If Len(s(7)) > 0 Then
                        ' Same two-decimal rule for VAT, so "20" becomes "20.00" and an empty
                        ' value becomes "0.00".
                        s(7) = s(7).Trim(" ")
                        bDecimalFound = False
                        iLen = Len(s(7))
                        For iChar = 1 To iLen
                            If Mid(s(7), iChar, 1) = "." Then
                                If iLen <> iChar + 2 Then
                                    If iLen = iChar + 2 - 1 Then
                                        s(7) = s(7) & "0"
                                    Else
                                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column D - VAT Value Invalid")
                                        bDoHeader = True
                                        bValidRec = False
                                    End If
                                End If

                                bDecimalFound = True
                                Exit For
                            End If
                        Next
                        If bDecimalFound = False Then
                            s(7) = s(7) & ".00"
                        End If
                    Else
                        s(7) = "0.00"
                    End If

                    ' Checked only while the row is still valid, so a row already rejected for its
                    ' format gets no second VAT line.
                    If Val(s(7)) < 0 And bValidRec = True Then
                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column D - VAT Value Invalid")
                        bDoHeader = True
                        bValidRec = False

                    End If
                    s(6) = s(6).Trim(" ")
                    For iChar = 1 To Len(s(6))
                        If Mid(s(6), iChar, 1) = "." Then
                            PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column E - Label Type Invalid")
                            bDoHeader = True
                            bValidRec = False
                            Exit For
                        End If
                    Next iChar
                    ' An empty or non-numeric label type defaults to "3" when the row is still
                    ' valid.
                    If bValidRec = True And Not IsNumeric(s(6)) Then s(6) = "3"
                    ' Label types outside 0 to 3 reject the row with a line in the problem file.
                    If bValidRec = True And (Val(s(6)) < 0 Or Val(s(6)) > 3) Then
                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column E - Label Type Invalid")
                        bDoHeader = True
                        bValidRec = False
                    End If

                    s(2) = s(2).Trim(" ")
                    If bValidRec = True Then
                        ' Master columns: 0 description, 1 WS price, 2 s(3), 3 VAT, 4 label type,
                        ' 5 s(8), 6 barcode, 7 LABEL_X, 8 "1", 9 s(9), 10 promotional start, 11
                        ' promotional end, 12 RS price.
                        gl_sMasterFileArray(1, gl_lMasterFileMax) = s(0).Trim(" ")
                        gl_sMasterFileArray(2, gl_lMasterFileMax) = s(3).Trim(" ")
                        gl_sMasterFileArray(3, gl_lMasterFileMax) = s(7).Trim(" ")
                        If Val(s(6)) >= 0 And Val(s(6)) <= 3 Then
                            ' Label types 0 to 3 are stored one higher, as "1" to "4".
                            gl_sMasterFileArray(4, gl_lMasterFileMax) = Str(Val(s(6)) + 1).Trim(" ")
                        Else
                            gl_sMasterFileArray(4, gl_lMasterFileMax) = "2"
                        End If

                        gl_sMasterFileArray(5, gl_lMasterFileMax) = s(8).Trim(" ")
                        gl_sMasterFileArray(6, gl_lMasterFileMax) = s(2).Trim(" ")
                        gl_sMasterFileArray(7, gl_lMasterFileMax) = LABEL_X
                        gl_sMasterFileArray(8, gl_lMasterFileMax) = "1"
                        gl_sMasterFileArray(9, gl_lMasterFileMax) = s(9).Trim(" ")
                        gl_sMasterFileArray(10, gl_lMasterFileMax) = s(4).Trim(" ")
                        gl_sMasterFileArray(11, gl_lMasterFileMax) = s(5).Trim(" ")
                        gl_sMasterFileArray(0, gl_lMasterFileMax) = s(10).Trim(" ")
                        gl_sMasterFileArray(12, gl_lMasterFileMax) = s(1).Trim(" ")
                    Else
                        ' Releases the claimed slot so the next row takes this index.
                        gl_lMasterFileMax = gl_lMasterFileMax - 1
                    End If
                Else
                    ' Logs the reasons it can name; a row that fails only a limit not tested here,
                    ' such as column D longer than five characters, gets no line of its own but
                    ' still sets bDoHeader.
                    If (Len(s(10)) = 0) Then
                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column K - No Description Provided")
                    End If
                    If Len(s(7)) > 0 And Not IsNumeric(s(7)) Then
                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column H - VAT Value Invalid")
                    End If
                    If Not IsNumeric(s(0)) Then
                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column A - WS Price Not Provided Or Invalid")
                    End If
                    If Not IsNumeric(s(1)) Then
                        PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column B - RS Price Not Provided Or Invalid")
                    End If
                    ' Dates are checked for digits only when they are exactly six characters long.
                    If Len(s(4)) = 6 Then If Not IsNumeric(s(4)) Then PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column E - Promotional Start Date not numeric. Should be in the form DDMMYY")
                    If Len(s(5)) = 6 Then If Not IsNumeric(s(5)) Then PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column F - Promotional End Date not numeric. Should be in the form DDMMYY")
                    If Len(s(2)) > 37 Then PrintLine(lErrorFileNo, "Row(" & Str(nCntr) & ") Column C - Barcode length is greater then 37 characters")

                    bDoHeader = True
                    bValidRec = False
                    gl_lMasterFileMax = gl_lMasterFileMax - 1
                End If


            Loop
            FileClose(l_activeFile)
            FileClose(lErrorFileNo)

            Me.Focus()
            ' Brings the form to the front before the result messages.
            Me.TopMost = True

            ' No problems were logged, so the empty problem file is deleted; a failed delete is
            ' ignored.
            If bDoHeader = False Then
                Try
                    Kill(gl_sThisAppPath & "ImportError.txt")
                Catch e1 As Exception

                End Try
                lReplyError = MsgBox("Import Completed Successfully!", MsgBoxStyle.Information, "Import File.")
            Else
                lReplyError = MsgBox("There were some problems found whilst doing the import, and not all of the information could be imported, do you want to see the list of this data?", MsgBoxStyle.YesNo, "Import Problems")
                If lReplyError = MsgBoxResult.Yes Then
                    Try

                        ' Opens the problem file with the program the shell associates with .txt
                        ' files.
                        System.Diagnostics.Process.Start(gl_sThisAppPath & "ImportError.txt")

                    Catch e1 As Exception
                        MsgBox("Unable to display Import Problems", MsgBoxStyle.Exclamation, "Cannot display Error Information")
                    End Try
                End If
            End If

            Reset()      'needed to reset the file I/O subsystem
            ' Marks the master data as changed.
            gl_bChangesMade = True
        Catch e1 As Exception
            ' Closes the import file and the problem file, so a later import can open them.
            Reset()
            ' Both the general message and the exception text are shown, and the caller keeps the
            ' form open because False is returned.
            MsgBox("Unable to successfully import information!", MsgBoxStyle.Exclamation, "Unsuccessful Import")
            MsgBox(e1.Message)
            Return False
        End Try

        ' Reached after all three passes finish, whether or not any rows were rejected.
        Return True

    End Function

End Class
