' Stand-in for LabelDesign.exe, the separate label-design program that Label Tasks launches from
' Design > Design Labels: a plain window that says so and closes.
Module LabelDesign

    Sub Main()
        Dim frmDesign As New Form()
        Dim lblInfo As New Label()
        Dim buttClose As New Button()

        frmDesign.Text = "Label Design"
        frmDesign.ClientSize = New Size(360, 130)
        frmDesign.StartPosition = FormStartPosition.CenterScreen
        lblInfo.Text = "Label Design stand-in: the label-design program is not part of this installation."
        lblInfo.SetBounds(12, 12, 336, 60)
        buttClose.Text = "Close"
        buttClose.SetBounds(140, 88, 80, 28)
        AddHandler buttClose.Click, Sub() frmDesign.Close()
        frmDesign.Controls.Add(lblInfo)
        frmDesign.Controls.Add(buttClose)
        frmDesign.CancelButton = buttClose
        Application.Run(frmDesign)
    End Sub

End Module
