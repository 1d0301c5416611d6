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
        Dim sProductCode As String
        Dim sProductName As String
        Dim sWSPrice As String
        Dim sRSPrice As String
        Dim sBinLocation As String
        Dim sVAT As String
        Dim sLabelType As String
        Dim sPackSize As String
        Dim sBarcode As String
        Dim sGroupNumber As String
        Dim sGroupNumber2 As String
        Dim sToPrint As String
        Dim sTaskNo As String
        Dim sSequence As String
        Dim sDescription As String
        Dim sETmachine As String
        Dim sPDmachine As String
        Dim sPDfixture As String
        Dim sPDjig As String
        Dim sQuantity As String
        Dim sPromoStart As String
        Dim sPromoEnd As String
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
                ' Product Code 6 chrs
                sProductCode = gl_sMasterFileArray(9, lLoop) & StrDup(6 - Len(gl_sMasterFileArray(9, lLoop)), gl_WHITE_SPACE)

                ' Product Name 35 chrs
                sProductName = gl_sMasterFileArray(0, lLoop) & StrDup(35 - Len(gl_sMasterFileArray(0, lLoop)), gl_WHITE_SPACE)

                ' Product Name contains comma so enclose it in quotes
                For iLoop = 1 To Len(sProductName)
                    If Mid(sProductName, iLoop, 1) = "," Then
                        ' The quotes wrap the padded value, so the trailing spaces sit inside
                        ' them. The loop bound was fixed at the old length, so without Exit For
                        ' the shifted comma would be found again and quoted twice.
                        sProductName = """" & sProductName & """"
                        Exit For
                    End If
                Next iLoop

                ' WS Price 8 chrs
                sWSPrice = gl_sMasterFileArray(1, lLoop) & StrDup(8 - Len(gl_sMasterFileArray(1, lLoop)), gl_WHITE_SPACE)

                ' RS Price 8 chrs
                sRSPrice = gl_sMasterFileArray(12, lLoop) & StrDup(8 - Len(gl_sMasterFileArray(12, lLoop)), gl_WHITE_SPACE)

                ' BIN Location 5 chrs
                sBinLocation = gl_sMasterFileArray(2, lLoop) & StrDup(5 - Len(gl_sMasterFileArray(2, lLoop)), gl_WHITE_SPACE)

                ' VAT 5 chrs
                sVAT = gl_sMasterFileArray(3, lLoop) & StrDup(5 - Len(gl_sMasterFileArray(3, lLoop)), gl_WHITE_SPACE)

                ' Label Type 10 chrs
                If Val(gl_sMasterFileArray(4, lLoop)) > -1 Then
                    ' Column 4 holds an index into ComboType's items. Val of an empty or
                    ' non-numeric value is 0, so it maps to the first item.
                    sLabelType = CStr(gl_hMainFormHandle.ComboType.Items(CInt(Val(gl_sMasterFileArray(4, lLoop)))))
                Else
                    ' Len of Nothing is 0, so the next line turns this into ten spaces.
                    sLabelType = Nothing
                End If
                sLabelType = sLabelType & StrDup(10 - Len(sLabelType), gl_WHITE_SPACE)

                ' Pack Size 10 chrs
                sPackSize = gl_sMasterFileArray(5, lLoop) & StrDup(10 - Len(gl_sMasterFileArray(5, lLoop)), " ")

                ' Barcode 37 chrs
                sBarcode = gl_sMasterFileArray(6, lLoop) & StrDup(37 - Len(gl_sMasterFileArray(6, lLoop)), " ")

                ' Group_Number - not printed...

                ' Quantity 2 chrs
                sQuantity = gl_sMasterFileArray(8, lLoop) & StrDup(2 - Len(gl_sMasterFileArray(8, lLoop)), " ")

                sPromoStart = gl_sMasterFileArray(10, lLoop) & StrDup(6 - Len(gl_sMasterFileArray(10, lLoop)), " ")

                sPromoEnd = gl_sMasterFileArray(11, lLoop) & StrDup(6 - Len(gl_sMasterFileArray(11, lLoop)), " ")

                ' Selected for printing
                If gl_sMasterFileArray(7, lLoop) = LABEL_CHECKED Then
                    sToPrint = "YES"
                Else
                    sToPrint = "NO"
                End If

                ' Print the line to the file
                PrintLine(lExportFileNo, sProductCode & "," & sProductName & "," & sWSPrice & "," & sRSPrice & "," & sBinLocation & "," _
                        & sVAT & "," & sLabelType & "," & sPackSize & "," & _
                        sBarcode & "," & sPromoStart & "," & sPromoEnd & "," & sToPrint)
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
            Reset()

            'The export has ended
            lIOError = MsgBox("Export Completed Successfully!", MsgBoxStyle.Information, "Export File.")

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
