' Prints the text file named by the shared gl_sPrintFile as soon as the form loads. Print stores a
' reader and a font in fields, then calls pd.Print. That call raises pd_PrintPage once per page,
' and each page reads on from the same reader. For this reason both fields must exist before
' printing starts, and they are released only after Print returns. The order form temporary file
' and EOrder.txt print in portrait, and any other file prints in landscape.
Imports System.IO

Public Class frmPrintForm

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' This reader is shared by Print and pd_PrintPage. Its position carries over from one page to
    ''' the next.
    ''' </summary>
    Private streamToPrint As StreamReader
    Private printFont As Font

    Private Sub frmPrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Me.Update()
        Application.DoEvents()
        Me.Show()

        Print()
    End Sub

    Private Sub Print()
        Try
            streamToPrint = New StreamReader(gl_sPrintFile)
            Try
                printFont = New Font("Lucida Console", 8)
                Dim pd As New System.Drawing.Printing.PrintDocument
                AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
                If (gl_sPrintFile = gl_sThisAppPath & "OrderForm.tmp") Or (gl_sPrintFile = gl_sThisAppPath & "EOrder.txt") Then
                    pd.DefaultPageSettings.Landscape = False
                Else
                    pd.DefaultPageSettings.Landscape = True
                End If
                pd.Print()
            Finally
                streamToPrint.Close()
                printFont.Dispose()
            End Try
        Catch ex As Exception
            ' Any failure opening the file or printing is shown as a plain message box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = ev.MarginBounds.Left
        Dim topMargin As Single = ev.MarginBounds.Top
        Dim line As String = Nothing
        Dim yPos As Single = 0
        linesPerPage = ev.MarginBounds.Height / printFont.GetHeight(ev.Graphics)
        While count < linesPerPage
            line = streamToPrint.ReadLine()
            If line Is Nothing Then
                Exit While
            End If
            yPos = topMargin + (count * printFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, yPos, New _
               StringFormat())
            count += 1
        End While
        ' Another page is requested only while the file has more to print.
        If Not line Is Nothing And streamToPrint.Peek() >= 0 Then
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

    Private Sub buttOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttOK.Click
        Me.Close()
    End Sub
End Class
