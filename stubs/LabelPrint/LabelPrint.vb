' Stand-in for LabelPrint.exe, the label-printing program that ships with Label Tasks.
' Usage: LabelPrint.exe <path of LabelFile.tmp>
' LabelFile.tmp (written by CreateLabelFile.OutputFile): a line "Template=<ltemplateN.ini path>",
' then one line "Label=" per label with its 13 fields joined by TAB: 0 description, 1 WS price,
' 2 BIN location, 3 VAT, 4 label type, 5 pack size, 6 barcode, 7 print mark, 8 quantity,
' 9 product code, 10 promotion start, 11 promotion end, 12 RS price.
' Every label is printed quantity times, laid out LabelsAcross by LabelsDown per page as the
' template says, prices prefixed with the template's CurrencyPrefixSymbol, to the default printer.
Imports System.Drawing.Printing

Module LabelPrint

    Private gl_sLabels As New List(Of String())
    Private gl_lNextLabel As Integer
    Private gl_sCurrencySymbol As String = ""
    Private gl_iAcross As Integer = 2
    Private gl_iDown As Integer = 4
    Private gl_fDescriptionSize As Single = 14
    Private gl_fPriceSize As Single = 28
    Private gl_fDetailSize As Single = 8

    Function Main(ByVal sArgs() As String) As Integer
        Dim iFileNum As Integer
        Dim sLine As String
        Dim sTemplate As String = Nothing
        Dim sFields() As String
        Dim lCount As Long
        Dim oDoc As PrintDocument

        If sArgs.Length < 1 Then
            Console.Error.WriteLine("Usage: LabelPrint.exe LabelFile.tmp")
            Return 2
        End If
        Try
            iFileNum = FreeFile()
            FileOpen(iFileNum, sArgs(0), OpenMode.Input)
            Do While Not EOF(iFileNum)
                sLine = LineInput(iFileNum)
                If Mid(sLine, 1, 9) = "Template=" Then
                    sTemplate = Mid(sLine, 10)
                ElseIf Mid(sLine, 1, 6) = "Label=" Then
                    sFields = Split(Mid(sLine, 7), vbTab)
                    ReDim Preserve sFields(12)
                    For lCount = 1 To CLng(Val(sFields(8)))
                        gl_sLabels.Add(sFields)
                    Next lCount
                End If
            Loop
            FileClose(iFileNum)
            If Len(sTemplate) > 0 Then ReadTemplate(sTemplate)
            If gl_sLabels.Count = 0 Then Return 0

            oDoc = New PrintDocument()
            oDoc.DocumentName = "Labels"
            AddHandler oDoc.PrintPage, AddressOf PrintPage
            oDoc.Print()
            Console.WriteLine("Printed " & gl_sLabels.Count & " label(s) to " & oDoc.PrinterSettings.PrinterName)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("LabelPrint: " & ex.Message)
            Return 1
        End Try
    End Function

    ' Reads the keys of the label template (ltemplate1-4.ini).
    Private Sub ReadTemplate(ByVal sTemplate As String)
        Dim iFileNum As Integer
        Dim sLine As String
        Dim sValue As String

        iFileNum = FreeFile()
        FileOpen(iFileNum, sTemplate, OpenMode.Input)
        Do While Not EOF(iFileNum)
            sLine = LineInput(iFileNum)
            sValue = Mid(sLine, InStr(sLine, "=") + 1)
            Select Case Mid(sLine, 1, InStr(sLine, "="))
                Case "CurrencyPrefixSymbol=" : gl_sCurrencySymbol = Mid(sValue, 1, 1)
                Case "LabelsAcross=" : gl_iAcross = CInt(Val(sValue))
                Case "LabelsDown=" : gl_iDown = CInt(Val(sValue))
                Case "DescriptionFontSize=" : gl_fDescriptionSize = CSng(Val(sValue))
                Case "PriceFontSize=" : gl_fPriceSize = CSng(Val(sValue))
                Case "DetailFontSize=" : gl_fDetailSize = CSng(Val(sValue))
            End Select
        Loop
        FileClose(iFileNum)
    End Sub

    ' Draws the next LabelsAcross x LabelsDown labels on the page. Everything is drawn in points
    ' (the margins come in hundredths of an inch), the unit Mono's printing places text in.
    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim rPage As New RectangleF(e.MarginBounds.Left * 0.72F, e.MarginBounds.Top * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        Dim fWidth As Single = rPage.Width / gl_iAcross
        Dim fHeight As Single = rPage.Height / gl_iDown
        Dim iCell As Integer
        Dim rLabel As RectangleF

        e.Graphics.PageUnit = GraphicsUnit.Point
        For iCell = 0 To gl_iAcross * gl_iDown - 1
            If gl_lNextLabel >= gl_sLabels.Count Then Exit For
            rLabel = New RectangleF(rPage.Left + (iCell Mod gl_iAcross) * fWidth, rPage.Top + (iCell \ gl_iAcross) * fHeight, fWidth, fHeight)
            DrawLabel(e.Graphics, rLabel, gl_sLabels(gl_lNextLabel))
            gl_lNextLabel = gl_lNextLabel + 1
        Next iCell
        e.HasMorePages = gl_lNextLabel < gl_sLabels.Count
    End Sub

    Private Sub DrawLabel(ByVal g As Graphics, ByVal rLabel As RectangleF, ByVal sFields() As String)
        Dim fY As Single = rLabel.Top + 4
        Dim sDetail As String

        g.DrawRectangle(Pens.Black, rLabel.Left, rLabel.Top, rLabel.Width - 2, rLabel.Height - 2)
        fY = DrawText(g, sFields(0), New Font("Sans", gl_fDescriptionSize, FontStyle.Bold), rLabel, fY)
        fY = DrawText(g, gl_sCurrencySymbol & sFields(12), New Font("Sans", gl_fPriceSize, FontStyle.Bold), rLabel, fY)
        sDetail = "WS " & gl_sCurrencySymbol & sFields(1)
        If Len(sFields(3)) > 0 Then sDetail = sDetail & "   VAT " & sFields(3) & "%"
        If Len(sFields(5)) > 0 Then sDetail = sDetail & "   Pack " & sFields(5)
        fY = DrawText(g, sDetail, New Font("Sans", gl_fDetailSize), rLabel, fY)
        sDetail = ""
        If Len(sFields(9)) > 0 Then sDetail = "Code " & sFields(9) & "   "
        If Len(sFields(2)) > 0 Then sDetail = sDetail & "BIN " & sFields(2) & "   "
        If Len(sFields(6)) > 0 Then sDetail = sDetail & "Barcode " & sFields(6)
        fY = DrawText(g, sDetail, New Font("Sans", gl_fDetailSize), rLabel, fY)
        If Len(sFields(10)) > 0 Or Len(sFields(11)) > 0 Then
            fY = DrawText(g, "Promotion " & sFields(10) & " - " & sFields(11), New Font("Sans", gl_fDetailSize), rLabel, fY)
        End If
    End Sub

    ' Draws one line of text inside the label, its font shrunk until the line fits the label's
    ' width, and returns the next line's top.
    Private Function DrawText(ByVal g As Graphics, ByVal sText As String, ByVal oFont As Font, ByVal rLabel As RectangleF, ByVal fY As Single) As Single
        If Len(sText) > 0 Then
            Do While g.MeasureString(sText, oFont).Width > rLabel.Width - 8 And oFont.Size > 4
                oFont = New Font(oFont.FontFamily, oFont.Size - 1, oFont.Style)
            Loop
            g.DrawString(sText, oFont, Brushes.Black, New RectangleF(rLabel.Left + 4, fY, rLabel.Width - 8, rLabel.Bottom - fY))
        End If
        Return fY + oFont.SizeInPoints * 1.4F
    End Function

End Module
