''' <summary>
''' Welcome screen shown, without a border and centred, for a few seconds on the first run.
''' </summary>
Public Class frmWelcome
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
