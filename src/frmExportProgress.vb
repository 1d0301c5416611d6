Imports System.IO

Public Class frmExportProgress

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmExportProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Start the export file

        lblStatus.Text = "Exporting " & gl_sExportFile
        'Start hidden
        Me.Hide()

        'Show the form
        Me.Update()
        ' Lets the form paint before the export blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        Me.Show()

        'Do the export....
        If Not bDoExport() Then
            MsgBox("Export of label information failed!", MsgBoxStyle.Critical, "Export Failed!")
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes one line per master record, with fields padded to fixed widths and joined by commas.
    ''' Returns False, after its own message, if anything throws. A value longer than its field
    ''' width gives StrDup a negative count, which throws and stops the export.
    ''' </summary>
    Private Function bDoExport() As Boolean

        Dim lExportFileNo As Long

        Dim iLoop As Integer = 0

        Dim lTempFileNo As Long
        Dim lLoop As Long
        Dim lIOError As Long


        'dimension te variables we are about to use
        Dim sLabel As String
        Dim sPartNumber As String
        Dim sRevision As String
        Dim sAlternateRevision As String
        Dim sLabelsPerPartNo As String
        Dim sContainsPartNo As String
        Dim sRawMaterial As String
        Dim sLabelType As String
        Dim sInventoryNumber As String
        Dim sGroupNumber As String
        Dim sGroupNumber2 As String
        Dim sNumSignatures As String
        Dim sTaskNo As String
        Dim sSequence As String
        Dim sDescription As String
        Dim sETmachine As String
        Dim sPDmachine As String
        Dim sPDfixture As String
        Dim sPDjig As String
        Dim sLabelLevelAss As String
        Dim sLabelPDM As String
        Dim sVendorMat As String
        Dim sBigTaskNo As String
        Dim sBigDescription As String
        Dim sLabelsAtOnce As String
        Dim sInspection As String
        Dim sLine As String
       
        gl_sPrintFile = gl_sThisAppPath & "LabelTasksPrint.tmp"

        ' Taken before Try so the Catch can close the same file number.
        lExportFileNo = FreeFile()

        Try
            'open the export file
            FileOpen(lExportFileNo, gl_sExportFile, OpenMode.Output)

            ' Records run from 0 to gl_lMasterFileMax.
            For lLoop = 0 To gl_lMasterFileMax
                ' Label No. 6 chrs
                sLabel = gl_sMasterFileArray(9, lLoop) & StrDup(6 - Len(gl_sMasterFileArray(9, lLoop)), gl_WHITE_SPACE)

                ' Iron Part No. 35 chrs()
                sPartNumber = gl_sMasterFileArray(0, lLoop) & StrDup(35 - Len(gl_sMasterFileArray(0, lLoop)), gl_WHITE_SPACE)

                ' Part No. contains comma so enclose it quotes
                For iLoop = 1 To Len(sPartNumber)
                    If Mid(sPartNumber, iLoop, 1) = "," Then
                        ' The quotes wrap the padded value, so the trailing spaces sit inside
                        ' them. The loop bound was fixed at the old length, so without Exit For
                        ' the shifted comma would be found again and quoted twice.
                        sPartNumber = """" & sPartNumber & """"
                        Exit For
                    End If
                Next iLoop

                ' Rev Level 8 chrs()
                sRevision = gl_sMasterFileArray(1, lLoop) & StrDup(8 - Len(gl_sMasterFileArray(1, lLoop)), gl_WHITE_SPACE)

                ' Alternative rev
                sAlternateRevision = gl_sMasterFileArray(12, lLoop) & StrDup(8 - Len(gl_sMasterFileArray(12, lLoop)), gl_WHITE_SPACE)

                ' Labels/ Part No. 5 chrs()
                sLabelsPerPartNo = gl_sMasterFileArray(2, lLoop) & StrDup(5 - Len(gl_sMasterFileArray(2, lLoop)), gl_WHITE_SPACE)

                ' Contains Part No. 5 chrs()
                sContainsPartNo = gl_sMasterFileArray(3, lLoop) & StrDup(5 - Len(gl_sMasterFileArray(3, lLoop)), gl_WHITE_SPACE)

                ' Material   10 chrs
                If Val(gl_sMasterFileArray(4, lLoop)) > -1 Then
                    ' Column 4 holds an index into ComboType's items. Val of an empty or
                    ' non-numeric value is 0, so it maps to the first item.
                    sRawMaterial = CStr(gl_hMainFormHandle.ComboType.Items(CInt(Val(gl_sMasterFileArray(4, lLoop)))))
                Else
                    ' Len of Nothing is 0, so the next line turns this into ten spaces.
                    sRawMaterial = Nothing
                End If
                sRawMaterial = sRawMaterial & StrDup(10 - Len(sRawMaterial), gl_WHITE_SPACE)

                ' Label Style 10 chrs()
                sLabelType = gl_sMasterFileArray(5, lLoop) & StrDup(10 - Len(gl_sMasterFileArray(5, lLoop)), " ")

                ' Inventory No..  37 chrs
                sInventoryNumber = gl_sMasterFileArray(6, lLoop) & StrDup(37 - Len(gl_sMasterFileArray(6, lLoop)), " ")

                ' Group_Number - not printed...

                ' Low level assembly
                sLabelLevelAss = gl_sMasterFileArray(8, lLoop) & StrDup(2 - Len(gl_sMasterFileArray(8, lLoop)), " ")

                sLabelPDM = gl_sMasterFileArray(10, lLoop) & StrDup(6 - Len(gl_sMasterFileArray(10, lLoop)), " ")

                sVendorMat = gl_sMasterFileArray(11, lLoop) & StrDup(6 - Len(gl_sMasterFileArray(11, lLoop)), " ")

                ' Get the Signatures boolean
                If gl_sMasterFileArray(7, lLoop) = LABEL_CHECKED Then
                    sNumSignatures = "YES"
                Else
                    sNumSignatures = "NO"
                End If

                ' Print the line to the file
                PrintLine(lExportFileNo, sLabel & "," & sPartNumber & "," & sRevision & "," & sAlternateRevision & "," & sLabelsPerPartNo & "," _
                        & sContainsPartNo & "," & sRawMaterial & "," & sLabelType & "," & _
                        sInventoryNumber & "," & sLabelPDM & "," & sVendorMat & "," & sNumSignatures)
                ' Percent done, e.g. record 50 of 200 gives 25. A single record (max 0) would
                ' divide 0 by 0, so it gets 100 directly.
                If gl_lMasterFileMax > 0 Then
                    ProgressBar.Value = (lLoop / gl_lMasterFileMax) * 100
                Else
                    ProgressBar.Value = 100
                End If

            Next

            'Close the export file
            FileClose(lExportFileNo)
            ' Reset closes every file opened with FileOpen.
            Reset()

            'The export has ended
            lIOError = MsgBox("Export Completed Successfully!", 64, "Export File.")

            Return True
        Catch excError As Exception

            lIOError = MsgBox("Could not export file " & gl_sExportFile & ", export stopped.", MsgBoxStyle.Critical, "Export Problem.")
            'Close the export file
            FileClose(lExportFileNo)
            Reset()

            Return False

        End Try

    End Function

End Class
