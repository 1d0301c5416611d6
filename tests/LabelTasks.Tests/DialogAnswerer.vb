Imports System.Reflection

''' <summary>
''' Answers the dialogs that the program opens (message boxes, input boxes, file dialogs and its own
''' modal forms) from a Windows Forms Timer, one queued answer at a time, and keeps the text of every
''' message box it saw. A dialog that no queued answer fits is closed after a while and noted as
''' unexpected, so that a test fails instead of hanging.
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable

    Private WithEvents tmrAnswer As New Timer With {.Interval = 100}
    Private ReadOnly answers As New Queue(Of Func(Of Form, Boolean))
    Private iIdleTicks As Integer = 0
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        tmrAnswer.Start()
    End Sub

    ''' <summary>Presses the button with this text on the next message box.</summary>
    Public Function Press(ByVal sButton As String) As DialogAnswerer
        answers.Enqueue(Function(f) IsMessageBox(f) AndAlso ClickButton(f, sButton))
        Return Me
    End Function

    ''' <summary>Types this text into the next input box and presses OK.</summary>
    Public Function Type(ByVal sText As String) As DialogAnswerer
        answers.Enqueue(Function(f)
                            Dim box As TextBox = FindControl(Of TextBox)(f)
                            If IsMessageBox(f) OrElse box Is Nothing OrElse f.GetType().Assembly Is GetType(frmLabelTasks).Assembly Then Return False
                            box.Text = sText
                            Return ClickButton(f, "OK")
                        End Function)
        Return Me
    End Function

    ''' <summary>Chooses this file in the next file dialog.</summary>
    Public Function ChooseFile(ByVal sPath As String) As DialogAnswerer
        answers.Enqueue(Function(f)
                            Dim owner As FileDialog = FileDialogOf(f)
                            If owner Is Nothing Then Return False
                            Field(Of ComboBox)(owner, "fileNameComboBox").Text = sPath
                            Field(Of Button)(owner, "openSaveButton").PerformClick()
                            Return True
                        End Function)
        Return Me
    End Function

    ''' <summary>Cancels the next file dialog.</summary>
    Public Function CancelFile() As DialogAnswerer
        answers.Enqueue(Function(f) FileDialogOf(f) IsNot Nothing AndAlso ClickButton(f, "Cancel"))
        Return Me
    End Function

    ''' <summary>
    ''' Runs this action on the next open form of type T (one of the program's own), once bReady
    ''' says the form is ready for it.
    ''' </summary>
    Public Function OnForm(Of T As Form)(ByVal action As Action(Of T), Optional ByVal bReady As Func(Of T, Boolean) = Nothing) As DialogAnswerer
        answers.Enqueue(Function(f)
                            If Not TypeOf f Is T Then Return False
                            If bReady IsNot Nothing AndAlso Not bReady(DirectCast(f, T)) Then Return False
                            action(DirectCast(f, T))
                            Return True
                        End Function)
        Return Me
    End Function

    Public ReadOnly Property Pending As Integer
        Get
            Return answers.Count
        End Get
    End Property

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Reverse().ToList()
        For Each f As Form In forms
            If IsMessageBox(f) AndAlso Not Messages.Contains(MessageText(f)) Then Messages.Add(MessageText(f))
        Next
        If answers.Count > 0 Then
            For Each f As Form In forms
                If answers.Peek()(f) Then
                    answers.Dequeue()
                    iIdleTicks = 0
                    Return
                End If
            Next
        End If
        Dim dialog As Form = forms.FirstOrDefault(Function(f) f.Modal OrElse IsMessageBox(f))
        If dialog Is Nothing Then
            iIdleTicks = 0
            Return
        End If
        iIdleTicks += 1
        If iIdleTicks > 100 Then
            Messages.Add("UNEXPECTED: " & If(IsMessageBox(dialog), MessageText(dialog), dialog.Text))
            iIdleTicks = 0
            If Not (ClickButton(dialog, "Cancel") OrElse ClickButton(dialog, "No") OrElse ClickButton(dialog, "OK")) Then dialog.Close()
        End If
    End Sub

    Public Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Public Shared Function MessageText(ByVal f As Form) As String
        Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(fld Is Nothing, f.Text, CStr(fld.GetValue(f)))
    End Function

    ''' <summary>The file dialog that a dialog window belongs to, or Nothing.</summary>
    Private Shared Function FileDialogOf(ByVal f As Form) As FileDialog
        If f.GetType().Name <> "DialogForm" Then Return Nothing
        Return TryCast(Field(Of Object)(f, "owner"), FileDialog)
    End Function

    Private Shared Function Field(Of T)(ByVal o As Object, ByVal sName As String) As T
        Dim ty As Type = o.GetType()
        While ty.GetField(sName, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            ty = ty.BaseType
        End While
        Return DirectCast(ty.GetField(sName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o), T)
    End Function

    Public Shared Function ClickButton(ByVal f As Control, ByVal sText As String) As Boolean
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Visible AndAlso c.Enabled AndAlso c.Text.Replace("&", "") = sText Then
                DirectCast(c, Button).PerformClick()
                Return True
            End If
            If c.HasChildren AndAlso ClickButton(c, sText) Then Return True
        Next
        Return False
    End Function

    Public Shared Function FindControl(Of T As Control)(ByVal parent As Control, Optional ByVal sName As String = Nothing) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso (sName Is Nothing OrElse c.Name = sName) Then Return DirectCast(c, T)
            Dim found As T = FindControl(Of T)(c, sName)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
        tmrAnswer.Dispose()
    End Sub
End Class
