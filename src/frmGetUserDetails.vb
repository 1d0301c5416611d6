' Collects a user's name, company, address and telephone number, checks them and, after a Yes/No
' confirmation, writes two files and hands one to an autoMailer. Pressing Enter in each text box
' moves focus along a fixed chain of fields that ends on the OK button. OK calls bCreateRegFile.
' Only when that returns True does the form hide, pass the details file to beginMail and set
' gl_bRegSuccessful to True. Cancel, a No answer or a failed first write leave the shared flag
' False or unchanged.
Option Strict Off
Option Explicit On 

Public Class frmGetUserDetails
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub buttCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttCancel.Click
        gl_bRegSuccessful = False
        Me.Close()
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Convert.ToChar(13) is the carriage return that Enter produces. The key press is not
        ' marked handled, so the text box still receives it.
        If e.KeyChar = Convert.ToChar(13) Then
            txtCompanyName.Focus()
        End If
    End Sub

    Private Sub txtCompanyName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyName.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            txtAddress1.Focus()
        End If
    End Sub

    Private Sub txtAddress1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress1.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            txtAddress2.Focus()
        End If
    End Sub

    Private Sub txtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress2.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            txtAddress3.Focus()
        End If
    End Sub

    Private Sub txtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress3.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            txtTelephoneNumber.Focus()
        End If
    End Sub

    Private Sub txtTelephoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelephoneNumber.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            buttOK.Focus()
        End If
    End Sub

    Private Sub buttOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOK.Click

        ' Option Strict Off lets the MsgBoxResult from MsgBox be stored in an Integer and compared
        ' with vbNo.
        Dim iResponse As Integer = 0

        If Len(txtName.Text) = 0 Then
            ErrorMessage("You must enter your name where it says Name")
            txtName.Focus()
            Exit Sub
        End If

        If Len(txtCompanyName.Text) = 0 Then
            ErrorMessage("You must enter your company name where it says Company Name")
            txtCompanyName.Focus()
            Exit Sub
        End If

        If Len(txtAddress1.Text) = 0 Then
            ErrorMessage("You must enter your business address where it says Address")
            txtAddress1.Focus()
            Exit Sub
        End If

        iResponse = MsgBox("About to submit your registration details via E-Mail, are these details correct?", _
                MsgBoxStyle.YesNo, "Registration Details")

        If iResponse = vbNo Then Exit Sub

        If bCreateRegFile() = True Then

            Me.Hide()

            Dim A As autoMailer = New autoMailer()

            ' The file path given here is the same one bCreateRegFile writes as sGhostPath, so
            ' that write must come first.
            A.beginMail("registration@vendor.example", "Registration Details", gl_sThisAppPath & "RegDetails.txt", "Registration Details for Label Tasks Serial # " & gl_sProductionSerialNumber)

            ' The flag is set as soon as beginMail returns, and no result from it is checked.
            gl_bRegSuccessful = True

        Else
            gl_bRegSuccessful = False
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns False only when the first file cannot be written. Errors while writing the details
    ''' file are swallowed, so that case still returns True.
    ''' </summary>
    Private Function bCreateRegFile() As Boolean

        Dim iFileHandle As Integer = 0
        Dim sFilePath As String
        Dim sGhostPath As String = gl_sThisAppPath & "RegDetails.txt"

        ' And evaluates both checks. With both folders present, the WINNT branch wins. With
        ' neither, the file goes under the user's ApplicationData folder.
        If (bPathExists("C:\WINDOWS") And bPathExists("C:\WINNT") = False) Then
            sFilePath = "C:\WINDOWS\SYSTEM32\SYSTEMMESSAGE03.DLL"
        ElseIf bPathExists("C:\WINNT") Then
            sFilePath = "C:\WINNT\SYSTEM32\SYSTEMMESSAGE03.DLL"
        Else
            sFilePath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SYSTEMMESSAGE03.DLL")
        End If


        Try
            iFileHandle = FreeFile()
            ' OpenMode.Output replaces any existing file rather than appending to it.
            FileOpen(iFileHandle, sFilePath, OpenMode.Output)
            PrintLine(iFileHandle, gl_sLicenceRegNumber)
            PrintLine(iFileHandle, txtCompanyName.Text)
            FileClose(iFileHandle)
        Catch eX As Exception
            MsgBox("There was a problem registering Label Tasks. Please try again!", MsgBoxStyle.OkOnly _
            + MsgBoxStyle.Critical, "Registration Problem")
            Return (False)
        End Try

        Try
            iFileHandle = FreeFile()
            ' gl_sThisAppPath is joined by plain concatenation, so it must already end with a path
            ' separator.
            FileOpen(iFileHandle, sGhostPath, OpenMode.Output)
            PrintLine(iFileHandle, "Label Tasks 1.3 Product Registration Details")
            PrintLine(iFileHandle, "--------------------------------------------")
            ' TimeOfDay and Today are written in the current culture's default string format.
            PrintLine(iFileHandle, "INSTALL DATE : " & TimeOfDay & " - " & Today)
            PrintLine(iFileHandle, "Name         : " & txtName.Text)
            PrintLine(iFileHandle, "Company Name : " & txtCompanyName.Text)
            PrintLine(iFileHandle, "Address      : " & txtAddress1.Text)
            PrintLine(iFileHandle, "             : " & txtAddress2.Text)
            PrintLine(iFileHandle, "             : " & txtAddress3.Text)
            PrintLine(iFileHandle, "Telephone #  : " & txtTelephoneNumber.Text)
            PrintLine(iFileHandle, "Product SN   : " & gl_sProductionSerialNumber)
            PrintLine(iFileHandle, "-----------------------------------------")
            FileClose(iFileHandle)
        Catch eX As Exception
            'File writing problem
        End Try

        Return (True)

    End Function

    Private Sub ErrorMessage(ByVal sErrMsg As String)
        MsgBox(sErrMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Registration Information")
    End Sub

    Private Sub frmGetUserDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is hidden while focus is moved to the name box and pending messages are
        ' processed, and only then shown again.
        Me.Hide()
        txtName.Focus()
        Application.DoEvents()
        Me.Show()
    End Sub

End Class
