''' <summary>
''' First-run choice of the currency symbol that prefixes prices. OK writes it into the
''' CurrencyPrefixSymbol= line of each label template, ltemplate1.ini to ltemplate4.ini.
''' </summary>
Public Class frmCurrency
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub txtOther_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOther.TextChanged
        optOther.Checked = True
    End Sub

    Private Sub buttOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOK.Click
        Dim sSymbol As String
        Dim sFilePath As String
        Dim sFileLines() As String
        Dim iFileCode As Integer
        Dim iTemplate As Integer
        Dim lLine As Long
        Dim lLineMax As Long

        If optPound.Checked Then
            sSymbol = "£"
        ElseIf optDollar.Checked Then
            sSymbol = "$"
        ElseIf optEuro.Checked Then
            sSymbol = "€"
        Else
            sSymbol = txtOther.Text
        End If

        Try
            ' Each template is read whole, its CurrencyPrefixSymbol= line replaced, and written
            ' back; sGetCurrencySymbol reads the character after the "=".
            For iTemplate = 1 To 4
                sFilePath = gl_sThisAppPath & "ltemplate" & iTemplate & ".ini"
                lLineMax = -1
                ReDim sFileLines(0)
                iFileCode = FreeFile()
                FileOpen(iFileCode, sFilePath, OpenMode.Input)
                Do While Not (EOF(iFileCode))
                    lLineMax = lLineMax + 1
                    ReDim Preserve sFileLines(lLineMax)
                    sFileLines(lLineMax) = LineInput(iFileCode)
                    If Mid(sFileLines(lLineMax), 1, 21) = "CurrencyPrefixSymbol=" Then
                        sFileLines(lLineMax) = "CurrencyPrefixSymbol=" & sSymbol
                    End If
                Loop
                FileClose(iFileCode)
                iFileCode = FreeFile()
                FileOpen(iFileCode, sFilePath, OpenMode.Output)
                For lLine = 0 To lLineMax
                    PrintLine(iFileCode, sFileLines(lLine))
                Next lLine
                FileClose(iFileCode)
            Next iTemplate
        Catch ex As Exception
            FileClose()
            MsgBox("Unable to set the currency symbol in the label templates!", MsgBoxStyle.Exclamation, "Currency Symbol")
        End Try

        Me.Close()
    End Sub
End Class
