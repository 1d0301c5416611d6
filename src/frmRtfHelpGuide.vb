' Shows an RTF help page chosen by gl_RTF_CONTEXT in a rich text box and can print a matching Word
' document. Load picks the file, checks that it exists, loads it, and shows the form only once
' that has worked. Close hides the form, disposes the rich text box and then closes.
Option Strict Off
Option Explicit On
Public Class frmRtfHelpGuide

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub butt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Close.Click
        'Purpose:   Closes the form in a friendly manner.
        'Inputs:    None
        'Returns:   None.


        Me.Hide()
        ' Pumping messages after Hide lets the window vanish before the rich text box is disposed
        ' and the form closed.
        Application.DoEvents()

        rtfHelpDocument.Dispose()
        Application.DoEvents()

        Me.Close()


    End Sub

    Private Sub frmRtfHelpGuide_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose: loads the help RTF file for the current context into the rich text box.

        'Inputs:    None
        'Returns:   None

        Dim sFile As String = vbNullString

        ' The form stays hidden while the file loads; the Show at the end runs only if every step
        ' before it succeeds.
        Me.Hide()

        ' Only two contexts are handled, and buttPrint is made visible only for the import help.
        Select Case gl_RTF_CONTEXT

            Case gl_IMPORT_RTF
                Me.Text = "Import Help"
                buttPrint.Visible = True
                sFile = gl_sThisAppPath & "ImportHelp.rtf"

            Case gl_INFORMATION_RTF
                Me.Text = "Introduction"
                sFile = gl_sThisAppPath & "LabelTasksInformation.rtf"

        End Select


        'Check file exists first
        If bFileExists(sFile) = False Then
            ' On a missing file the handler stops here, so nothing is loaded and Show is never
            ' reached.
            MsgBox("Could Not Locate File : " & sFile & ".. It would be adviseable to reinstall Label Tasks", MsgBoxStyle.Critical, "Label Tasks Missing Files")
            Exit Sub
        End If

        Try
            rtfHelpDocument.LoadFile(sFile)
            rtfHelpDocument.Show()

        Catch eX As Exception
            ' Any exception from LoadFile closes the form from inside its own Load handler.
            MsgBox("Unable to access Help document, please try again later.", MsgBoxStyle.Exclamation, "Document unavailable")
            Me.Close()
            Exit Sub
        End Try


        Me.Update()
        Application.DoEvents()

        Me.Show()
    End Sub

    Private Sub buttPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttPrint.Click

        Dim lResult As Integer = 0

        'Check file exists first
        If bFileExists(gl_sThisAppPath & "ImportHelp.doc") = False Then
            MsgBox("Could not access find the document ImportHelp.doc, please try again later or reinstall Label Tasks.")
            Exit Sub
        End If

        lResult = MsgBox("About to print this help document.", MsgBoxStyle.YesNo, "About to print...")

        ' Only a No answer cancels; any other result goes on to print.
        If lResult = vbNo Then
            Exit Sub
        End If

        'Use Word to print
        If bWinWordPresent() Then

            Dim oPrint As New LabelTasks.PrintDocument()
            ' Spooling runs only when bWinWordPresent is true, and gets the .doc path, a fixed 2L
            ' and this form.
            oPrint.SpoolToPrinter(gl_sThisAppPath & "ImportHelp.doc", 2L, Me)

        Else
            MsgBox("Could not print the help document, please check that you have Windows Word 2000 installed before using this feature.", MsgBoxStyle.Information, "Could not print")


        End If


    End Sub
End Class
