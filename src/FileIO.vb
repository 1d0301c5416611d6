Option Strict Off
Option Explicit On
''' <summary>
''' Saves and loads label files (.LAB). The file holds the record count on its first line, then
''' the 13 fields (0 to 12) of each record, one field a line. Characters outside printable ASCII
''' and the backslash are written as "\" and four hex digits, so every field (the print mark
''' LABEL_CHECKED included) reads back as written whatever the system's file encoding.
''' </summary>
Public Class FileIO

    ''' <summary>
    ''' SAVE_OP writes records 0 to gl_lMasterFileMax to sFileName and makes it gl_sFileName.
    ''' LOAD_OP appends the file's records after gl_lMasterFileMax. Returns False when the file
    ''' cannot be written or read.
    ''' </summary>
    Public Function bFileManager(ByVal MainForm As frmLabelTasks, ByVal lOperation As Long, ByVal lFileType As Long, ByVal sFileName As String) As Boolean

        Dim iFileNum As Integer = 0
        Dim lRecs As Long = 0
        Dim lRecord As Long = 0
        Dim lField As Long = 0

        Try
            iFileNum = FreeFile()
            If lOperation = SAVE_OP Then
                FileOpen(iFileNum, sFileName, OpenMode.Output)
                PrintLine(iFileNum, CStr(gl_lMasterFileMax + 1))
                For lRecord = 0 To gl_lMasterFileMax
                    For lField = 0 To 12
                        PrintLine(iFileNum, sEncodeField(gl_sMasterFileArray(lField, lRecord)))
                    Next lField
                Next lRecord
                FileClose(iFileNum)
                gl_sFileName = sFileName
                Return New LabelDetailsEventsManager().bLabelDetailsManager(MainForm, EV_FILESAVE)
            ElseIf lOperation = LOAD_OP Then
                FileOpen(iFileNum, sFileName, OpenMode.Input)
                lRecs = CLng(LineInput(iFileNum))
                ' Grow the record array as the import does when the new records do not fit.
                If (lRecs + gl_lMasterFileMax) > gl_MAX_RECORDS Then
                    ReDim Preserve gl_sMasterFileArray(12, gl_MAX_RECORDS_BASELINE + (gl_MAX_RECORDS + lRecs))
                    gl_MAX_RECORDS = UBound(gl_sMasterFileArray, 2)
                End If
                For lRecord = gl_lMasterFileMax + 1 To gl_lMasterFileMax + lRecs
                    For lField = 0 To 12
                        gl_sMasterFileArray(lField, lRecord) = sDecodeField(LineInput(iFileNum))
                    Next lField
                Next lRecord
                FileClose(iFileNum)
                gl_lMasterFileMax = gl_lMasterFileMax + lRecs
                ' The list shows the records only of an open file (EV_FILEOPEN fills it).
                gl_bFileOpen = True
                Return True
            End If
        Catch exFile As Exception
            If iFileNum > 0 Then FileClose(iFileNum)
        End Try
        Return False

    End Function

    Private Function sEncodeField(ByVal sField As String) As String
        Dim sResult As String = ""
        Dim iPos As Integer
        Dim iCode As Integer
        For iPos = 1 To Len(sField)
            iCode = AscW(Mid(sField, iPos, 1))
            If iCode < 32 Or iCode > 126 Or iCode = AscW("\") Then
                sResult = sResult & "\" & Hex(iCode).PadLeft(4, "0"c)
            Else
                sResult = sResult & Mid(sField, iPos, 1)
            End If
        Next iPos
        Return sResult
    End Function

    Private Function sDecodeField(ByVal sLine As String) As String
        Dim sResult As String = ""
        Dim iPos As Integer = 1
        Do While iPos <= Len(sLine)
            If Mid(sLine, iPos, 1) = "\" Then
                sResult = sResult & ChrW(CInt("&H" & Mid(sLine, iPos + 1, 4)))
                iPos = iPos + 5
            Else
                sResult = sResult & Mid(sLine, iPos, 1)
                iPos = iPos + 1
            End If
        Loop
        Return sResult
    End Function

End Class
