Option Strict Off
Option Explicit On
''' <summary>
''' Hands the labels of one label type to the label-printing program LabelPrint.exe through
''' LabelFile.tmp in the application folder. The file's first line is "Template=" and the full
''' path of the type's ltemplate1-4.ini; each further line is "Label=" and the 13 fields (0 to 12)
''' of one label joined by a TAB, field 8 being the quantity to print.
''' </summary>
Public Class CreateLabelFile

    ''' <summary>
    ''' Collects the checked labels of type lType (1 to 4, the ComboType index kept in field 4),
    ''' or every checked label when Use Label Default chose lType, into gl_sPrintListArray, and
    ''' writes them with their template to LabelFile.tmp.
    ''' </summary>
    Public Sub OutputFile(ByVal lType As Long)

        Dim lRecord As Long
        Dim lField As Long
        Dim iFileNum As Integer
        Dim sLine As String
        Dim bUseDefault As Boolean = gl_hMainFormHandle.mnuOptionsUseLabelDefault.Checked And gl_iDefaultLabelIndex = lType

        ReDim gl_sPrintListArray(12, gl_MAX_RECORDS)
        gl_lPrintListMax = -1
        For lRecord = 0 To gl_lMasterFileMax
            If gl_sMasterFileArray(7, lRecord) = LABEL_CHECKED And (bUseDefault Or Val(gl_sMasterFileArray(4, lRecord)) = lType) Then
                gl_lPrintListMax = gl_lPrintListMax + 1
                For lField = 0 To 12
                    gl_sPrintListArray(lField, gl_lPrintListMax) = gl_sMasterFileArray(lField, lRecord)
                Next lField
            End If
        Next lRecord
        gl_bPrintListEmpty = (gl_lPrintListMax < 0)

        iFileNum = FreeFile()
        FileOpen(iFileNum, gl_sThisAppPath & "LabelFile.tmp", OpenMode.Output)
        PrintLine(iFileNum, "Template=" & gl_sThisAppPath & "ltemplate" & lType & ".ini")
        For lRecord = 0 To gl_lPrintListMax
            sLine = "Label=" & gl_sPrintListArray(0, lRecord)
            For lField = 1 To 12
                sLine = sLine & vbTab & gl_sPrintListArray(lField, lRecord)
            Next lField
            PrintLine(iFileNum, sLine)
        Next lRecord
        FileClose(iFileNum)

    End Sub

    ''' <summary>
    ''' Runs LabelPrint.exe on LabelFile.tmp and waits until it ends. Outside Windows the program
    ''' is run through mono.
    ''' </summary>
    Public Sub CallLabelApp()

        Dim objStart As New System.Diagnostics.ProcessStartInfo(gl_sThisAppPath & "LabelPrint.exe", Chr(34) & gl_sThisAppPath & "LabelFile.tmp" & Chr(34))

        If gl_bPrintListEmpty Then Exit Sub
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
            objStart.Arguments = Chr(34) & objStart.FileName & Chr(34) & " " & objStart.Arguments
            objStart.FileName = "mono"
        End If
        objStart.UseShellExecute = False
        System.Diagnostics.Process.Start(objStart).WaitForExit()

    End Sub

End Class
