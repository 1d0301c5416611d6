Option Strict Off
Option Explicit On
Public Class PrintDocument

    'Declare the ShellExecute API function.
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" ( _
     ByVal Handle As IntPtr, _
     ByVal lpOperation As String, _
     ByVal lpFile As String, _
     ByVal lpParameters As String, _
     ByVal lpDirectory As String, _
     ByVal nShowCmd As Integer) As IntPtr

    'Declare the constants
    Private Const SW_SHOWNORMAL As Integer = 1
    Private Const SW_SHOWMINIMIZED As Integer = 2

    'Sends the given document to the default printer through the shell.
    Public Function SpoolToPrinter(ByVal sFileToSpool As String, _
                          ByVal lShowCommand As Long, _
                          ByVal CallingForm As System.Windows.Forms.Form) As Boolean

        ' The form handle becomes the owner window for any message the shell shows while printing.
        Dim formDocHandle As IntPtr
        Dim lReturnValue As Long

        'Determine what operation is to be performed.
        Dim Operation As String

        'Directory in which the operation is run.
        Dim Directory As String

        'Use as a default value for the parameters.
        Dim Parameters As String

        'Get the handle of the 'calling' form.
        formDocHandle = CallingForm.Handle

        ' The Print verb makes the shell run the print action registered for the file's type, so a
        ' type without one fails and returns False.
        Operation = "Print"

        Parameters = ""
        ' The printing application starts with C:\ as its working directory.
        Directory = "C:\"

        'Print the object to the Default printer.
        lReturnValue = ShellExecute(formDocHandle, _
                                    Operation, _
                                    sFileToSpool, _
                                    Parameters, _
                                    Directory, _
                                    lShowCommand).ToInt64()
        'ShellExecute returns a value greater than 32 if successful.
        If lReturnValue <= 32 Then
            SpoolToPrinter = False
        Else
            SpoolToPrinter = True
        End If

    End Function

End Class
