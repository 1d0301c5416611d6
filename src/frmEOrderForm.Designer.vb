<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEOrderForm
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
        MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents butt_OK As System.Windows.Forms.Button
    Friend WithEvents butt_Cancel As System.Windows.Forms.Button
    Friend WithEvents groupOK As System.Windows.Forms.Button
    Friend WithEvents optionPaymentMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optionSingle As System.Windows.Forms.RadioButton
    Friend WithEvents comboHow As System.Windows.Forms.ComboBox
    Friend WithEvents optionMultiple As System.Windows.Forms.RadioButton
    Friend WithEvents txtAtEach As System.Windows.Forms.TextBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents butt_groupDisplay As System.Windows.Forms.Button
    Friend WithEvents optionOpSys As System.Windows.Forms.ComboBox
    Friend WithEvents panelPostal As System.Windows.Forms.Panel
    Friend WithEvents txtCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents groupSiteLicenceCosts As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.groupSiteLicenceCosts = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.groupOK = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optionSingle = New System.Windows.Forms.RadioButton
        Me.optionMultiple = New System.Windows.Forms.RadioButton
        Me.butt_groupDisplay = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAtEach = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtVAT = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.panelPostal = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCounty = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtPostCode = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtEMail = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.optionPaymentMethod = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.optionOpSys = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.comboHow = New System.Windows.Forms.ComboBox
        Me.butt_OK = New System.Windows.Forms.Button
        Me.butt_Cancel = New System.Windows.Forms.Button
        Me.groupSiteLicenceCosts.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panelPostal.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupSiteLicenceCosts
        '
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label24)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label1)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label21)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label23)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label25)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label26)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label27)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label28)
        Me.groupSiteLicenceCosts.Controls.Add(Me.Label29)
        Me.groupSiteLicenceCosts.Controls.Add(Me.groupOK)
        Me.groupSiteLicenceCosts.Location = New System.Drawing.Point(150, 64)
        Me.groupSiteLicenceCosts.Name = "groupSiteLicenceCosts"
        Me.groupSiteLicenceCosts.Size = New System.Drawing.Size(300, 256)
        Me.groupSiteLicenceCosts.TabIndex = 0
        Me.groupSiteLicenceCosts.TabStop = False
        Me.groupSiteLicenceCosts.Text = "Site Licence Prices"
        Me.groupSiteLicenceCosts.Visible = False
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(12, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(276, 16)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Number of licences : price of each (EURO)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "1 licence : 99"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(24, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(252, 16)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "2 to 5 licences : 95"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(24, 84)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(252, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "6 to 10 licences : 90"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(24, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(252, 16)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "11 to 29 licences : 85"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(24, 124)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(252, 16)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "30 to 50 licences : 80"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(24, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(252, 16)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "51 to 100 licences : 75"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(24, 164)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(252, 16)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "101 or more licences : 70"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 188)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(276, 16)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "VAT at 21% is added to the cost."
        '
        'groupOK
        '
        Me.groupOK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.groupOK.Location = New System.Drawing.Point(102, 220)
        Me.groupOK.Name = "groupOK"
        Me.groupOK.Size = New System.Drawing.Size(96, 24)
        Me.groupOK.TabIndex = 10
        Me.groupOK.Text = "OK"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(64, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(528, 24)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Order Label Tasks By E-Mail"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(64, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(528, 24)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Fill in the details below and press OK to send your order. All prices are in EURO."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optionSingle)
        Me.GroupBox1.Controls.Add(Me.optionMultiple)
        Me.GroupBox1.Controls.Add(Me.butt_groupDisplay)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtQuantity)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtAtEach)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtCost)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtVAT)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtTotal)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(584, 104)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Licences"
        '
        'optionSingle
        '
        Me.optionSingle.Location = New System.Drawing.Point(12, 20)
        Me.optionSingle.Name = "optionSingle"
        Me.optionSingle.Size = New System.Drawing.Size(200, 20)
        Me.optionSingle.TabIndex = 15
        Me.optionSingle.Text = "Single Licence"
        '
        'optionMultiple
        '
        Me.optionMultiple.Location = New System.Drawing.Point(12, 44)
        Me.optionMultiple.Name = "optionMultiple"
        Me.optionMultiple.Size = New System.Drawing.Size(200, 20)
        Me.optionMultiple.TabIndex = 16
        Me.optionMultiple.Text = "Site Licence (multiple copies)"
        '
        'butt_groupDisplay
        '
        Me.butt_groupDisplay.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_groupDisplay.Location = New System.Drawing.Point(12, 72)
        Me.butt_groupDisplay.Name = "butt_groupDisplay"
        Me.butt_groupDisplay.Size = New System.Drawing.Size(150, 24)
        Me.butt_groupDisplay.TabIndex = 17
        Me.butt_groupDisplay.Text = "Site Licence Prices"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(236, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Quantity :"
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(328, 20)
        Me.txtQuantity.MaxLength = 5
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(64, 20)
        Me.txtQuantity.TabIndex = 19
        Me.txtQuantity.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(236, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Each :"
        '
        'txtAtEach
        '
        Me.txtAtEach.Location = New System.Drawing.Point(328, 44)
        Me.txtAtEach.Name = "txtAtEach"
        Me.txtAtEach.ReadOnly = True
        Me.txtAtEach.Size = New System.Drawing.Size(64, 20)
        Me.txtAtEach.TabIndex = 21
        Me.txtAtEach.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(404, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Cost :"
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(492, 20)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.ReadOnly = True
        Me.txtCost.Size = New System.Drawing.Size(80, 20)
        Me.txtCost.TabIndex = 23
        Me.txtCost.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(404, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "VAT (21%) :"
        '
        'txtVAT
        '
        Me.txtVAT.Location = New System.Drawing.Point(492, 44)
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.ReadOnly = True
        Me.txtVAT.Size = New System.Drawing.Size(80, 20)
        Me.txtVAT.TabIndex = 25
        Me.txtVAT.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(404, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Total :"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(492, 68)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(80, 20)
        Me.txtTotal.TabIndex = 27
        Me.txtTotal.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.panelPostal)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(584, 196)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Postal Details"
        '
        'panelPostal
        '
        Me.panelPostal.Controls.Add(Me.Label19)
        Me.panelPostal.Controls.Add(Me.txtName)
        Me.panelPostal.Controls.Add(Me.Label9)
        Me.panelPostal.Controls.Add(Me.txtCompany)
        Me.panelPostal.Controls.Add(Me.Label20)
        Me.panelPostal.Controls.Add(Me.txtAddress1)
        Me.panelPostal.Controls.Add(Me.Label10)
        Me.panelPostal.Controls.Add(Me.txtAddress2)
        Me.panelPostal.Controls.Add(Me.Label11)
        Me.panelPostal.Controls.Add(Me.txtCity)
        Me.panelPostal.Controls.Add(Me.Label12)
        Me.panelPostal.Controls.Add(Me.txtCounty)
        Me.panelPostal.Controls.Add(Me.Label13)
        Me.panelPostal.Controls.Add(Me.txtPostCode)
        Me.panelPostal.Controls.Add(Me.Label22)
        Me.panelPostal.Controls.Add(Me.txtCountry)
        Me.panelPostal.Controls.Add(Me.Label14)
        Me.panelPostal.Controls.Add(Me.txtPhone)
        Me.panelPostal.Controls.Add(Me.Label30)
        Me.panelPostal.Controls.Add(Me.txtEMail)
        Me.panelPostal.Controls.Add(Me.Label17)
        Me.panelPostal.Controls.Add(Me.Label18)
        Me.panelPostal.Location = New System.Drawing.Point(4, 16)
        Me.panelPostal.Name = "panelPostal"
        Me.panelPostal.Size = New System.Drawing.Size(576, 176)
        Me.panelPostal.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 16)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Name :"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(96, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(184, 20)
        Me.txtName.TabIndex = 30
        Me.txtName.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Company :"
        '
        'txtCompany
        '
        Me.txtCompany.Location = New System.Drawing.Point(96, 30)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(184, 20)
        Me.txtCompany.TabIndex = 32
        Me.txtCompany.Text = ""
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 16)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "Address :"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(96, 56)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(184, 20)
        Me.txtAddress1.TabIndex = 34
        Me.txtAddress1.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 16)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = ""
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(96, 82)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(184, 20)
        Me.txtAddress2.TabIndex = 36
        Me.txtAddress2.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 16)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "City :"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(96, 108)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(184, 20)
        Me.txtCity.TabIndex = 38
        Me.txtCity.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(296, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 16)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "County :"
        '
        'txtCounty
        '
        Me.txtCounty.Location = New System.Drawing.Point(384, 4)
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Size = New System.Drawing.Size(184, 20)
        Me.txtCounty.TabIndex = 40
        Me.txtCounty.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(296, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 16)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Post Code :"
        '
        'txtPostCode
        '
        Me.txtPostCode.Location = New System.Drawing.Point(384, 30)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(184, 20)
        Me.txtPostCode.TabIndex = 42
        Me.txtPostCode.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(296, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 16)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Country :"
        '
        'txtCountry
        '
        Me.txtCountry.Location = New System.Drawing.Point(384, 56)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(184, 20)
        Me.txtCountry.TabIndex = 44
        Me.txtCountry.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(296, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 16)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Phone :"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(384, 82)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(184, 20)
        Me.txtPhone.TabIndex = 46
        Me.txtPhone.Text = ""
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(296, 110)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 16)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "E-Mail :"
        '
        'txtEMail
        '
        Me.txtEMail.Location = New System.Drawing.Point(384, 108)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(184, 20)
        Me.txtEMail.TabIndex = 48
        Me.txtEMail.Text = ""
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 134)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(560, 16)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "Name, company, address, country and e-mail address must be given."
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(560, 16)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Press Enter to move on to the next box."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.optionPaymentMethod)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.optionOpSys)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.comboHow)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 380)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 84)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Payment"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Payment Method :"
        '
        'optionPaymentMethod
        '
        Me.optionPaymentMethod.Items.AddRange(New Object() {"POSTAL ORDER", "CHEQUE", "BANKER'S DRAFT", "DIRECT ACCOUNT LODGEMENT"})
        Me.optionPaymentMethod.Location = New System.Drawing.Point(144, 20)
        Me.optionPaymentMethod.Name = "optionPaymentMethod"
        Me.optionPaymentMethod.Size = New System.Drawing.Size(200, 21)
        Me.optionPaymentMethod.TabIndex = 53
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "PC Operating System :"
        '
        'optionOpSys
        '
        Me.optionOpSys.Items.AddRange(New Object() {"WINDOWS 98", "WINDOWS ME", "WINDOWS 2000", "WINDOWS XP", "WINDOWS VISTA", "I DON'T KNOW"})
        Me.optionOpSys.Location = New System.Drawing.Point(144, 48)
        Me.optionOpSys.Name = "optionOpSys"
        Me.optionOpSys.Size = New System.Drawing.Size(200, 21)
        Me.optionOpSys.TabIndex = 55
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(360, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(212, 16)
        Me.Label31.TabIndex = 56
        Me.Label31.Text = "How did you hear of Label Tasks?"
        '
        'comboHow
        '
        Me.comboHow.Items.AddRange(New Object() {"INTERNET SEARCH", "MAGAZINE", "FRIEND OR COLLEAGUE", "OUR REPRESENTATIVE", "OTHER"})
        Me.comboHow.Location = New System.Drawing.Point(360, 48)
        Me.comboHow.Name = "comboHow"
        Me.comboHow.Size = New System.Drawing.Size(212, 21)
        Me.comboHow.TabIndex = 57
        '
        'butt_OK
        '
        Me.butt_OK.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_OK.Location = New System.Drawing.Point(388, 476)
        Me.butt_OK.Name = "butt_OK"
        Me.butt_OK.Size = New System.Drawing.Size(96, 24)
        Me.butt_OK.TabIndex = 58
        Me.butt_OK.Text = "OK"
        '
        'butt_Cancel
        '
        Me.butt_Cancel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.butt_Cancel.Location = New System.Drawing.Point(496, 476)
        Me.butt_Cancel.Name = "butt_Cancel"
        Me.butt_Cancel.Size = New System.Drawing.Size(96, 24)
        Me.butt_Cancel.TabIndex = 59
        Me.butt_Cancel.Text = "Cancel"
        '
        'frmEOrderForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 508)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.groupSiteLicenceCosts, Me.butt_Cancel, Me.butt_OK, Me.GroupBox3, Me.GroupBox2, Me.GroupBox1, Me.Label16, Me.Label15, Me.PictureBox1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEOrderForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Electronic Order Form"
        Me.TopMost = True
        Me.groupSiteLicenceCosts.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.panelPostal.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
