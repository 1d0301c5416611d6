Partial Class frmFindLabel
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents FindPanel As System.Windows.Forms.Panel
    Friend WithEvents buttCancelSearch As System.Windows.Forms.Button
    Friend WithEvents buttOKSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearchBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents buttFindNext As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFindLabel))
        Me.FindPanel = New System.Windows.Forms.Panel
        Me.buttFindNext = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.buttCancelSearch = New System.Windows.Forms.Button
        Me.buttOKSearch = New System.Windows.Forms.Button
        Me.txtSearchBarcode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSearchText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.FindPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FindPanel
        '
        Me.FindPanel.BackColor = System.Drawing.SystemColors.Control
        Me.FindPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FindPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.buttFindNext, Me.Label4, Me.buttCancelSearch, Me.buttOKSearch, Me.txtSearchBarcode, Me.Label2, Me.txtSearchText, Me.Label1})
        Me.FindPanel.Location = New System.Drawing.Point(8, 6)
        Me.FindPanel.Name = "FindPanel"
        Me.FindPanel.Size = New System.Drawing.Size(324, 162)
        Me.FindPanel.TabIndex = 25
        Me.FindPanel.Visible = False
        '
        'buttFindNext
        '
        Me.buttFindNext.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttFindNext.Location = New System.Drawing.Point(122, 128)
        Me.buttFindNext.Name = "buttFindNext"
        Me.buttFindNext.Size = New System.Drawing.Size(80, 24)
        Me.buttFindNext.TabIndex = 23
        Me.buttFindNext.Text = "FIND NEXT"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(112, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "And / Or"
        '
        'buttCancelSearch
        '
        Me.buttCancelSearch.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttCancelSearch.Location = New System.Drawing.Point(234, 128)
        Me.buttCancelSearch.Name = "buttCancelSearch"
        Me.buttCancelSearch.Size = New System.Drawing.Size(80, 24)
        Me.buttCancelSearch.TabIndex = 22
        Me.buttCancelSearch.Text = "CANCEL"
        '
        'buttOKSearch
        '
        Me.buttOKSearch.BackColor = System.Drawing.SystemColors.ControlLight
        Me.buttOKSearch.Location = New System.Drawing.Point(8, 128)
        Me.buttOKSearch.Name = "buttOKSearch"
        Me.buttOKSearch.Size = New System.Drawing.Size(80, 24)
        Me.buttOKSearch.TabIndex = 21
        Me.buttOKSearch.Text = "FIND"
        '
        'txtSearchBarcode
        '
        Me.txtSearchBarcode.AcceptsReturn = True
        Me.txtSearchBarcode.AcceptsTab = True
        Me.txtSearchBarcode.Location = New System.Drawing.Point(110, 66)
        Me.txtSearchBarcode.MaxLength = 37
        Me.txtSearchBarcode.Name = "txtSearchBarcode"
        Me.txtSearchBarcode.Size = New System.Drawing.Size(200, 20)
        Me.txtSearchBarcode.TabIndex = 20
        Me.txtSearchBarcode.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Barcode:"
        '
        'txtSearchText
        '
        Me.txtSearchText.AcceptsReturn = True
        Me.txtSearchText.AcceptsTab = True
        Me.txtSearchText.Location = New System.Drawing.Point(110, 26)
        Me.txtSearchText.MaxLength = 35
        Me.txtSearchText.Name = "txtSearchText"
        Me.txtSearchText.Size = New System.Drawing.Size(200, 20)
        Me.txtSearchText.TabIndex = 19
        Me.txtSearchText.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description:"
        '
        'frmFindLabel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(338, 174)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FindPanel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindLabel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find"
        Me.TopMost = True
        Me.FindPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
