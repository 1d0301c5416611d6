Option Strict Off
Option Explicit On

Partial Public Class frmLabelPaperSelection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each index, 0 to 4, matches an option and the digit in its template file name.
    ''' </summary>
    Public LabelImage(4) As System.Windows.Forms.PictureBox
    Public TickImage(4) As System.Windows.Forms.PictureBox
    Public SelectOption(4) As System.Windows.Forms.RadioButton

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' SelectOption is filled only here, and buttOK_Click reads all five entries.
    ''' </summary>
    Private Sub frmLabelPaperSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Hide()

        LabelImage(0) = Image0
        LabelImage(1) = Image1
        LabelImage(2) = Image2
        LabelImage(3) = Image3
        LabelImage(4) = Image4

        SelectOption(0) = Option0
        SelectOption(1) = Option1
        SelectOption(2) = Option2
        SelectOption(3) = Option3
        SelectOption(4) = Option4

        Me.Update()

        System.Windows.Forms.Application.DoEvents()

        Me.Show()

    End Sub


	Private Sub buttCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttCancel.Click

		Me.Close()

	End Sub

	Private Sub buttOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttOK.Click

		Dim i As Integer
		Dim iOption As Integer
        Dim sLabelStylePath As String = Nothing
        Dim sPrintQuantity As String = Nothing

        Application.DoEvents()

        'get app path. this is 'x:\folder\Build\'
        sLabelStylePath = MainModule.gl_sThisAppPath & "LabelStyle"

        'display message to choose quantity first
        sPrintQuantity = InputBox("Enter number of pages to print", "Print Quantity", "1")

        Application.DoEvents()

        'check if cancel was clicked on input box
        If sPrintQuantity = vbNullString Then Exit Sub

        'check if the number input was valid (1 to 1000 numbers only)
        If Not IsNumeric(sPrintQuantity) Or Val(sPrintQuantity) <= 0 Or Val(sPrintQuantity) > 1000 Then
            ' The dialog stays open so the user can press OK again.
            MsgBox("Only numbers between 1 and 1000 are valid for pages to print!", MsgBoxStyle.ApplicationModal + Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Invalid Print Quantity")
            Exit Sub
        End If

        Try

            'loop around to spool all files
            For iOption = 0 To 4

                'check which option if any is selected
                If SelectOption(iOption).Checked = True Then

                    'print label paper using word
                    Try
                        ' Each page is spooled as its own document, so a quantity of 3 gives three
                        ' print jobs.
                        For i = 1 To Val(sPrintQuantity)
                            'create a new printdocument object for each page
                            Dim doc As New PrintDocument()
                            ' Str(3) gives " 3" with a leading space, so Right keeps "3": for
                            ' example x:\folder\Build\LabelStyle3.doc.
                            doc.SpoolToPrinter(sLabelStylePath & Microsoft.VisualBasic.Right(Str(iOption), 1) & ".doc", 2, Me)
                        Next

                    Catch e As Exception
                        ' Pages already spooled stay printed, and the dialog stays open.
                        MsgBox("Unable to print label paper, please check that you have Microsoft Word 2000 or later installed and try again!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Accessing Label Template")
                        Exit Sub
                    End Try

                End If

            Next iOption

        Catch e As Exception
            MsgBox("Unable to print label styles, please try again later!", MsgBoxStyle.ApplicationModal + Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Printing Label Styles")
            Exit Sub
        End Try

        'close dialog
        Me.Close()

    End Sub

End Class
