''' <summary>
''' Start-up screen showing the product name and version, shown for a few seconds on every start.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        lblVersion.Text = gl_sApplicationName

    End Sub

End Class
