Public Class frmEvaluationLicence

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The path is built by plain concatenation, so gl_sThisAppPath must end with a separator. When
    ''' the file is missing, the form still opens with an empty text box.
    ''' </summary>
    Private Sub frmEvaluationLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set up form first
        Me.Hide()

        'Open the evaluation licence file...
        Dim sFile As String = gl_sThisAppPath & "EvaluationCopyLicence.rtf"

        'Load the licence text if it exists
        If bFileExists(sFile) Then
            Try
                ' LoadFile expects RTF content, so an unreadable or non-RTF file throws and is
                ' caught below.
                rtfEvaluationLicenceTextBox.LoadFile(sFile)
            Catch excError As Exception
                'Cannot access file.....
                MsgBox("Cannot access licence document, try again later!", MsgBoxStyle.Exclamation, "Licence Document Access")

                Exit Sub
            End Try
        Else
            'Shouldn't  happen 
            MsgBox("Could not access Evaluation Licence File, we strongly suggest that you reinstall Label Tasks evaluation software.", MsgBoxStyle.Critical, "Label Tasks")
        End If

        'Show the form
        Me.Update()
        System.Windows.Forms.Application.DoEvents()
        Me.Show()
    End Sub

    Private Sub buttOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOK.Click
        Me.Close()
    End Sub
End Class
