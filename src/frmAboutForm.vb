' The About dialog fills its labels from application-wide globals when it loads. A registered copy
' shows its stored serial number and licence holder; a demo copy shows placeholder text and
' replaces Label8 with the evaluation terms. Each link label hides the form, tries to open the
' default mail client or browser, and then closes the form. The OK button only closes it.
Option Strict On
Option Explicit On 

Public Class frmAboutForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmAboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form is hidden while the labels are set, then redrawn with Update and shown again at
        ' the end of the handler.
        Me.Hide()

        ' Only the demo branch changes Label8, so registered copies keep whatever text that label
        ' already has.
        If gl_bIsDemo = False Then
            lblSerialNumber.Text = gl_sLicenceRegNumber
            lblLicencedTo.Text = gl_sProductLicenceHolder
        Else
            lblSerialNumber.Text = "**UNREGISTERED DEMO**"
            lblLicencedTo.Text = "**DEMO USER**"
            Label8.Text = "This is not free software.  Subject to the terms below, you are hereby Licenced to use this software for evaluation purposes without " & _
    "charge for a period of 15 Uses.  If you use this software after the ‘15 use evaluation’ period a registration fee is required. Payments must be in Euros, and should be " & _
    "sent to CalviRa at the contact address left to you by one of our representatives.  Credit card ordering will not be accepted, only payment via postal order, " & _
    "cheque, Banker’s draft or direct account lodgement will be accepted, and quantity discounts are available, as described in the Ordering Information supplied with this software.  " & _
    "When payment is received you will be sent a registered Licence and where applicable, a copy of the latest version of Label Tasks. Provided that you verify that you are " & _
    "distributing the evaluation version (select About Label Tasks from the Label Tasks Help menu to check you are hereby Licensed to make as many copies of the evaluation version of " & _
    "this software and documentation as you wish); give exact copies of the original evaluation version to anyone; and distribute the evaluation version of the software and documentation in its unmodified form via electronic means.  There is no charge for any of the above. " & _
    "You are specifically prohibited from charging, or requesting donations, for any such copies, however made; and from distributing the software and/or documentation with other " & _
    "products (commercial or otherwise) without prior written permission."
        End If

        ' The version label gets the application name global, and the production serial number is
        ' shown in both branches.
        lblVersion.Text = gl_sApplicationName
        lblProductionSerialNumber.Text = gl_sProductionSerialNumber
        Me.Update()
        Me.Show()


    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As _
                    System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        LinkLabel1.LinkVisited = True
        Me.Visible = False
        Try
            ' The mail body starts with the production serial number, followed by two CR LF pairs,
            ' so the prompt line comes after a blank line.
            System.Diagnostics.Process.Start("mailto:contact@vendor.example?Subject=Requesting General Information for Label Tasks&body=Production Serial Number = " & gl_sProductionSerialNumber & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "        Please Enter Your Requirement Below :")
        Catch ex As Exception
        End Try
        ' The empty Catch above ignores any launch failure, such as having no mail handler, so the
        ' form closes in every case.
        Me.Close()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As _
            System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        LinkLabel2.LinkVisited = True
        Me.Visible = False
        Try
            ' A failure to start the browser is ignored in the same way, and the form still closes
            ' afterwards.
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub buttOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttOK.Click
        Me.Close()
    End Sub


End Class
