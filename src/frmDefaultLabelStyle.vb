''' <summary>
''' Choice of one of the four label types. With gl_iLabelStyleContext = 0 (printing with Options >
''' Use Label Default) OK sets gl_iDefaultLabelIndex to the chosen type 1 to 4 and Cancel sets it
''' to -1. With gl_iChangeAllStyles OK gives every label in the list the chosen type.
''' </summary>
Public Class frmDefaultLabelStyle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slots 1 to 4 match the ComboType item indexes stored in column 4 of gl_sMasterFileArray.
    ''' </summary>
    Public optArray(4) As System.Windows.Forms.RadioButton

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        optArray(1) = optType1
        optArray(2) = optType2
        optArray(3) = optType3
        optArray(4) = optType4

    End Sub

    Private Sub buttOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOK.Click
        Dim methodList As New LabelListEventsManager
        Dim lType As Long
        Dim lCount As Long

        For lType = 1 To 4
            If optArray(lType).Checked Then Exit For
        Next lType

        If gl_iLabelStyleContext = gl_iChangeAllStyles Then
            ' BUILD THE UNDO CONTROL ARRAY
            Call methodList.bInvokeUndoActions()
            ' Stored as the context menu's type changes store it: Str(2) gives " 2".
            With gl_hMainFormHandle
                For lCount = 0 To gl_lMasterFileMax
                    gl_sMasterFileArray(4, lCount) = Str(lType)
                    .objListRow = .objListTable.Rows(lCount)
                    .objListRow("Label Type") = .ComboType.Items(lType)
                Next lCount
            End With
            gl_bChangesMade = True
        Else
            gl_iDefaultLabelIndex = lType
        End If
        Me.Close()
    End Sub

    Private Sub buttCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttCancel.Click
        If gl_iLabelStyleContext = 0 Then gl_iDefaultLabelIndex = -1
        Me.Close()
    End Sub
End Class
