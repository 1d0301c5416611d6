<TestFixture>
Public Class LabelListTests
    Inherits MainWindowTest

    <Test>
    Public Sub NewListThenAddShowsNumberedRowsAndTotals()
        NewList()
        Assert.That(frmMain.mnuFileSave.Enabled And frmMain.mnuEdit.Enabled And frmMain.mnuOptions.Enabled, [Is].True)
        AddLabel("Apple Juice 1L", "1.25", 1, "5012345678900")
        AddLabel("Brown Bread", "2", 2)
        Assert.That(GridDescriptions(), [Is].EqualTo(New String() {"Apple Juice 1L", "Brown Bread"}))
        Assert.That(gl_sMasterFileArray(1, 1), [Is].EqualTo("2.00"))
        Assert.That(frmMain.lblLabelTotal.Text.Trim(), [Is].EqualTo("2"))
    End Sub
End Class
