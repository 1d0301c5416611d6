' Collects an order for one or more site licences, prices it, and sends it as a mailed text file.
' Choosing single or multiple copies sets the quantity box. Any change to that box runs
' CalculateCosts, which gets a per-unit rate from iCalculateScales and fills the cost, VAT and
' total boxes. Pressing Return in each entry box checks the required fields and moves focus along
' a fixed chain. The OK button validates the whole form, writes the order file through
' bCreateOrderText, optionally prints it, and hands the same file to autoMailer. Once validation
' and file writing pass, it closes the form whether or not sending worked.
Option Strict Off
Option Explicit On


Public Class frmEOrderForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
#End Region 
    ''' <summary>
    ''' Checking optionSingle here fires its CheckedChanged handler, which sets the quantity to 1
    ''' and fills in the prices. The form is hidden while this happens, and the Update and DoEvents
    ''' calls let it reappear already filled in, with focus on the first entry box.
    ''' </summary>
    Private Sub frmEOrderForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Hide()
        optionSingle.Checked = True
        Update()
        Application.DoEvents()
        Show()
        txtName.Focus()

    End Sub


    ''' <summary>
    ''' Each box is read back with Val, so blank or non-numeric text counts as 0 and all four
    ''' amounts become 0. Example: quantity 12 gets rate 85, so cost is 12 * 85 = 1020, VAT is 21 *
    ''' 1020 / 100 = 214.2 and total is 1234.2. The method is declared as a Function with no return
    ''' value, so it returns Nothing and callers ignore it.
    ''' </summary>
    Public Function CalculateCosts()
        'CALCULATE THE COSTS

        txtAtEach.Text = Str(iCalculateScales(Val(txtQuantity.Text)))
        ' Option Strict Off lets these numeric results go straight into Text. Str puts a leading
        ' space before the rate, and Val skips that space when the rate is read back here.
        txtCost.Text = Val(txtQuantity.Text) * Val(txtAtEach.Text)
        txtVAT.Text = Val((21 * Val(txtCost.Text)) / 100)
        txtTotal.Text = Val(txtCost.Text) + Val(txtVAT.Text)

    End Function

    ''' <summary>
    ''' The bands cover every Long value, so each quantity meets exactly one branch, and anything
    ''' below 1 gives a rate of 0. The Double from Val is converted to Long on the call, so a
    ''' quantity of 12.4 becomes 12 and falls in the 11 to 29 band.
    ''' </summary>
    Public Function iCalculateScales(ByVal iQuantity As Long) As Long

        If iQuantity < 1 Then
            iCalculateScales = 0
            Exit Function
        ElseIf iQuantity = 1 Then 'UP TO 1 = 99
            iCalculateScales = 99
            Exit Function
        ElseIf (iQuantity >= 2 And iQuantity <= 5) Then 'UP TO 5 = 95
            iCalculateScales = 95
            Exit Function
        ElseIf (iQuantity >= 6 And iQuantity <= 10) Then 'UP TO 10 = 90
            iCalculateScales = 90
            Exit Function
        ElseIf (iQuantity >= 11 And iQuantity <= 29) Then 'UP TO 29 = 85
            iCalculateScales = 85
            Exit Function
        ElseIf (iQuantity >= 30 And iQuantity <= 50) Then  'UP TO 50 = 80
            iCalculateScales = 80
            Exit Function
        ElseIf (iQuantity >= 51 And iQuantity <= 100) Then 'UP TO 100 = 75
            iCalculateScales = 75
            Exit Function
        ElseIf iQuantity >= 101 Then 'OVER 100 = 70
            iCalculateScales = 70
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' This fixes the quantity at 1 and locks the box. Assigning Text also raises
    ''' txtQuantity_TextChanged, so the costs are worked out there as well as here.
    ''' </summary>
    Private Sub optionSingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optionSingle.CheckedChanged

        txtQuantity.Text = "1"
        txtQuantity.ReadOnly = True
        CalculateCosts()

    End Sub

    ''' <summary>
    ''' This empties and unlocks the quantity box, so all prices show 0 until a number is typed.
    ''' </summary>
    Private Sub optionMultiple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optionMultiple.CheckedChanged

        txtQuantity.Text = vbNullString
        txtQuantity.ReadOnly = False
        CalculateCosts()

    End Sub

    Private Sub txtQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantity.TextChanged

        ' Blank text is allowed so the box can be emptied while typing, and the prices then show
        ' 0. Other non-numeric text is refused and cleared. Clearing raises this handler again
        ' with blank text, which recalculates the prices.
        If Not IsNumeric(txtQuantity.Text) And Not txtQuantity.Text = vbNullString Then
            MsgBox("Numbers Only Here!", MsgBoxStyle.Exclamation, "Order Quantity")
            txtQuantity.Text = vbNullString
            Exit Sub
        End If
        If IsNumeric(txtQuantity.Text) Then
            ' Numeric text is rewritten as a whole number, e.g. "7.6" becomes "8". CInt rounds
            ' halves to even, so "2.5" becomes "2". When the text actually changes, this handler
            ' runs again with the rounded value.
            txtQuantity.Text = CInt(Val(txtQuantity.Text))
        End If
        CalculateCosts()

    End Sub

    Private Sub txtQuantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress

        ' Return recalculates the prices and sends focus back to txtName, where the field-by-field
        ' entry chain starts.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            CalculateCosts()
            txtName.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Return in txtName, txtCompany, txtAddress1 or txtCountry shows a warning and keeps focus
    ''' while the box is empty. The chain runs name, company, both address lines, city, county, post
    ''' code, country, phone, e-mail, payment, operating system, comboHow, then the OK button.
    ''' </summary>
    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If Len(txtName.Text) = 0 Then
                MsgBox("You must enter a name!", MsgBoxStyle.Exclamation, "Order Name")
                txtName.Focus()
            Else
                txtCompany.Focus()
            End If
        End If

    End Sub

    Private Sub txtCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompany.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If Len(txtCompany.Text) = 0 Then
                MsgBox("You must enter a company name!", MsgBoxStyle.Exclamation, "Order Company")
                txtCompany.Focus()
            Else
                txtAddress1.Focus()
            End If
        End If

    End Sub

    Private Sub txtAddress1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress1.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If Len(txtAddress1.Text) = 0 Then
                MsgBox("You must enter an address!", MsgBoxStyle.Exclamation, "Order Address")
                txtAddress1.Focus()
            Else
                txtAddress2.Focus()
            End If
        End If

    End Sub

    Private Sub txtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress2.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If Len(txtAddress1.Text) = 0 Then
                MsgBox("You must enter a name!", MsgBoxStyle.Exclamation, "Order Name")
                txtAddress1.Focus()
            Else
                txtCity.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' City, county, post code and phone have no check, so Return simply moves focus on.
    ''' </summary>
    Private Sub txtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCity.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtCounty.Focus()
        End If

    End Sub

    Private Sub txtCounty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCounty.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtPostCode.Focus()
        End If

    End Sub

    Private Sub txtPostCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPostCode.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtCountry.Focus()
        End If

    End Sub

    Private Sub txtCountry_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCountry.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If Len(txtCountry.Text) = 0 Then
                MsgBox("You must enter your country!", MsgBoxStyle.Exclamation, "Order Country")
                txtCountry.Focus()
            Else
                txtPhone.Focus()
            End If
        End If

    End Sub

    Private Sub txtPhone_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtEMail.Focus()
        End If

    End Sub

    Private Sub txtEMail_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEMail.KeyPress

        Dim lAtPos As Long

        ' The only check is that the text contains an "@" somewhere, so "a@" passes. On success,
        ' focus moves to the payment list.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If Len(txtEMail.Text) = 0 Then
                MsgBox("You must enter your E-Mail Address!", MsgBoxStyle.Exclamation, "Order E-Mail")
                txtEMail.Focus()
            Else
                'is there a @???
                For lAtPos = 1 To Len(txtEMail.Text)
                    If Mid(txtEMail.Text, lAtPos, 1) = "@" Then Exit For
                Next lAtPos
                'if not an "@" then on the last loop of the above
                'loop our variable will be one longer than the 
                'string length e.g. string length is 5 and
                'above loop counter ends at 6, hence this test
                'to see if anything is wrong with the e-mail address!
                If lAtPos > Len(txtEMail.Text) Then
                    MsgBox("You must enter a valid E-Mail Address! For example, someone@somecompany.com", MsgBoxStyle.Exclamation, "Order E-Mail")
                    txtEMail.Focus()
                Else
                    optionPaymentMethod.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub optionPaymentMethod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optionPaymentMethod.KeyPress

        ' Return or Tab moves focus on. Any other key empties the list's Text, so a choice has to
        ' come from its items. The next two handlers follow the same pattern.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Then
            optionOpSys.Focus()
        Else
            optionPaymentMethod.Text = vbNullString
        End If

    End Sub

    Private Sub optionOpSys_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optionOpSys.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Then
            comboHow.Focus()
        Else
            optionOpSys.Text = vbNullString
        End If

    End Sub

    Private Sub comboHow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboHow.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Then
            butt_OK.Focus()
        Else
            comboHow.Text = vbNullString
        End If

    End Sub

    Private Sub butt_groupOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        groupSiteLicenceCosts.Visible = False

    End Sub

    ''' <summary>
    ''' While the site licence cost panel is shown, OK and Cancel are disabled, so the order can't
    ''' be sent or dropped. groupOK_Click enables them again.
    ''' </summary>
    Private Sub butt_groupDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_groupDisplay.Click

        groupSiteLicenceCosts.Visible = True
        butt_OK.Enabled = False
        butt_Cancel.Enabled = False

    End Sub

    ''' <summary>
    ''' Each check exits before anything is written. Only after every check passes is the order file
    ''' written, optionally printed, and then mailed.
    ''' </summary>
    Private Sub butt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_OK.Click

        Dim frm As frmOrderSent
        Dim iPrint As Long = 0
        Dim iResponse As Long = 0
        Dim ofrmPrintForm As frmPrintForm
        Dim iAtPos As Long = 0

        If Len(txtCountry.Text) = 0 Then
            ErrorMsg("You Must Enter A Country")
            txtCountry.Focus()
            Exit Sub
        End If

        ' An unset operating system or comboHow falls back to a default entry. This gives
        ' bCreateOrderText a selected item to write, as long as the list holds that text.
        If optionOpSys.SelectedIndex < 0 Then
            optionOpSys.SelectedItem = "I DON'T KNOW"
        End If

        If comboHow.SelectedIndex < 0 Then
            comboHow.SelectedItem = "OTHER"
        End If

        ' Payment must be chosen here, because bCreateOrderText reads Items at SelectedIndex. An
        ' index of -1 would raise an error there and stop the order.
        If optionPaymentMethod.SelectedIndex < 0 Then
            MsgBox("You must select a method of payment!", MsgBoxStyle.Exclamation, "Payment Method")
            optionPaymentMethod.Focus()
            Exit Sub
        End If

        ' The combined test only decides whether to look further. The ElseIf chain then reports
        ' just the first missing field, in the order name, company, address, quantity, country. A
        ' blank or 0 quantity under multiple copies stops the order here.
        If Not (Len(txtName.Text) > 0 And Len(txtCompany.Text) > 0 And Len(txtAddress1.Text) > 0 And Val(txtQuantity.Text) > 0 And Len(txtCountry.Text) > 0) Then

            'TELL USER WHATS NEEDED
            If Len(txtName.Text) = 0 Then
                ErrorMsg("You Must Give Name:")
                Exit Sub

            ElseIf Len(txtCompany.Text) = 0 Then
                ErrorMsg("You Must Give Company Name:")
                Exit Sub

            ElseIf Len(txtAddress1.Text) = 0 And Len(txtAddress2.Text) = 0 Then
                ErrorMsg("You Must Give Your Address:")
                Exit Sub

            ElseIf Val(txtQuantity.Text) <= 0 Then
                ErrorMsg("You Must Give A Valid Order Quantity")
                Exit Sub

            ElseIf Len(txtCountry.Text) = 0 Then
                ErrorMsg("You Must Enter Your Country")
                Exit Sub

            End If
        End If

            'CHECK FOR E-MAIL ADRESS???
            If Len(txtEMail.Text) > 0 Then
                'Check for VALID E-Mail Address
                'is there a @???
                For iAtPos = 1 To Len(txtEMail.Text)
                    ' This repeats the "@" check from txtEMail_keypress, because the user can
                    ' click OK without ever pressing Return in the e-mail box.
                    If Mid(txtEMail.Text, iAtPos, 1) = "@" Then Exit For
                Next iAtPos
                'if not an "@" then on the last loop of the above
                'loop our variable will be one longer than the 
                'string length e.g. string length is 5 and
                'above loop counter ends at 6, hence this test
                'to see if anything is wrong with the e-mail address!
                If iAtPos = Len(txtEMail.Text) + 1 Then
                    ErrorMsg("You Must Enter A Valid E-Mail Address e.g. Someone@SomeOrganisation.com")
                    Exit Sub
                End If
            Else
                ErrorMsg("You Must Enter An E-Mail Address")
                txtEMail.Focus()
                Exit Sub
            End If

        ' The print question comes before the file exists, but its answer is only used after
        ' bCreateOrderText succeeds. MsgBox returns a MsgBoxResult, held here in a Long, which is
        ' compared with MsgBoxResult.Yes.
        iPrint = MsgBox("About to submit your order via E-Mail, this may take several seconds - do you wish to print a copy of this order for your own records?", MsgBoxStyle.YesNo, "Print Order?")

        ' A failed write has already been reported by bCreateOrderText, so the click just ends and
        ' the form stays open for another try.
        If Not bCreateOrderText() Then Exit Sub


        If iPrint = MsgBoxResult.Yes Then
            ' gl_sPrintFile is pointed at the same EOrder.txt path that bCreateOrderText just
            ' wrote, and then the print form is shown modally.
            gl_sPrintFile = gl_sThisAppPath & "EOrder.txt"
            ofrmPrintForm = New frmPrintForm
            ofrmPrintForm.ShowDialog()
            ofrmPrintForm.Dispose()
        End If

        Try

            ' The form stops being topmost and is disabled during sending, so other windows can
            ' appear in front and OK can't be clicked again meanwhile.
            Me.TopMost = False
            Me.Enabled = False
            Dim objMailer As autoMailer = New autoMailer

            ' beginMail is passed the order file written above. A False result and any exception
            ' both show the same advice message.
            If objMailer.beginMail("orders@vendor.example", "Ordering site licence(s) for Label Tasks 1.2", gl_sThisAppPath & "EOrder.txt", "") Then
                WaitEvent(8000) 'VIA INTERNET WE NEED MORE TIME
                frm = New frmOrderSent
                frm.ShowDialog()
                frm.Dispose()
            Else
                MsgBox("Sorry, but you need to have your E-Mail system installed and set up to use this feature! Try using the order form on our web site or printing out an order form, filling it in and posting it to us.", MsgBoxStyle.Information, "Cannot Send Electronic Order")
            End If
            Me.Enabled = True

        Catch ex As Exception
            MsgBox("Sorry, but you need to have your E-Mail system installed and set up to use this feature! Try using the order form on our web site or printing out an order form, filling it in and posting it to us.", MsgBoxStyle.Information, "Cannot Send Electronic Order")
        End Try

        ' This line is reached after a successful send, a refused send or an exception alike, so
        ' the form closes once validation and file writing have passed.
        Me.Close()

    End Sub
    
    ''' <summary>
    ''' The method writes EOrder.txt under gl_sThisAppPath, and Output mode replaces any earlier
    ''' copy. It contains the quantity, prices, postal details, payment and operating system
    ''' choices, and gl_sProductionSerialNumber. It returns True only if every write succeeds. Any
    ''' exception, including reading an unselected list item, shows a message and returns False.
    ''' </summary>
    Public Function bCreateOrderText() As Boolean

        Dim lFileNum As Long
        Dim sOrderFile As String

        ' FreeFile supplies a file number that the VB file functions are not already using.
        lFileNum = FreeFile()

        sOrderFile = gl_sThisAppPath & "EOrder.txt"

        Try

            FileOpen(lFileNum, sOrderFile, OpenMode.Output)

            ' Today and TimeOfDay are written in the current culture's format.
            PrintLine(lFileNum, "Label Tasks Order : Dated " & Today() & " - " & TimeOfDay())
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "------------------------------------------------------")
            PrintLine(lFileNum, "Quantity =      " & txtQuantity.Text)
            PrintLine(lFileNum, "Cost     = EURO " & txtCost.Text)
            PrintLine(lFileNum, "VAT (21%)= EURO " & txtVAT.Text)
            PrintLine(lFileNum, "Total    = EURO " & txtTotal.Text)
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "Postal Details :")
            PrintLine(lFileNum, "-------------------------------------------------------")
            PrintLine(lFileNum, "Name        : " & txtName.Text)
            PrintLine(lFileNum, "Company     : " & txtCompany.Text)
            PrintLine(lFileNum, "Address     : " & txtAddress1.Text)
            PrintLine(lFileNum, "            : " & txtAddress2.Text)
            PrintLine(lFileNum, "City        : " & txtCity.Text)
            PrintLine(lFileNum, "County      : " & txtCounty.Text)
            PrintLine(lFileNum, "Post Code   : " & txtPostCode.Text)
            PrintLine(lFileNum, "Country     : " & txtCountry.Text)
            PrintLine(lFileNum, "Phone Number: " & txtPhone.Text)
            PrintLine(lFileNum, "E-Mail      : " & txtEMail.Text)
            ' SelectedIndex must be 0 or more here, and butt_OK_Click checks that for payment
            ' before calling this method.
            PrintLine(lFileNum, "Payment By  : " & optionPaymentMethod.Items.Item(optionPaymentMethod.SelectedIndex))
            PrintLine(lFileNum, "PC Op.System: " & optionOpSys.Items.Item(optionOpSys.SelectedIndex))
            PrintLine(lFileNum, "--------------------------------------------------------")
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "CalviRa : www.vendor.example")
            PrintLine(lFileNum, "                           sales@vendor.example")
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "--------------------------------------------------------")
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "Please allow 28 days for delivary of registration key for Label Tasks")
            PrintLine(lFileNum, "and installation CD where required.")
            PrintLine(lFileNum, "")
            PrintLine(lFileNum, "Copyright  2003, 2004, 2005, 2006, 2007, 2008, 2009 CalviRa")
            PrintLine(lFileNum, "Production Serial Number : " & gl_sProductionSerialNumber)

            FileClose(lFileNum)

            ' After the explicit FileClose, Reset closes every file opened with FileOpen. This
            ' leaves no handle open on the order file when the print form and the mailer read it.
            Reset()

            bCreateOrderText = True

        Catch ex As Exception

            MsgBox("Unable to process order, please try again later!", MsgBoxStyle.Exclamation, "Order Processing")

            bCreateOrderText = False

        End Try

    End Function

    ''' <summary>
    ''' Shows a validation message with a critical icon and a shared title. It has no return value,
    ''' and callers discard the result.
    ''' </summary>
    Public Function ErrorMsg(ByVal sErrString As String)

        MsgBox(sErrString, MsgBoxStyle.Critical, "Incorrect Entry")

    End Function

    Private Sub butt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Cancel.Click

        ' Cancel closes the form without writing or sending anything.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Hides the cost panel and enables OK and Cancel again, undoing butt_groupDisplay_Click.
    ''' </summary>
    Private Sub groupOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles groupOK.Click

        groupSiteLicenceCosts.Visible = False
        butt_OK.Enabled = True
        butt_Cancel.Enabled = True

    End Sub
End Class
