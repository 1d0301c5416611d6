' Handles the label tasks form's menu, button and context-menu commands: merging another label
' file, updating a label entry, saving the current file, bulk changes to the whole label list, and
' opening the paper, style and help dialogs. The merge and save commands both refuse to run while
' pb_bDetailChangesMade shows unsaved Label Details edits. The bulk-change handlers work on two
' stores kept side by side: gl_sMasterFileArray, whose columns are indexed 0 to gl_lMasterFileMax,
' and objListTable, which is bound to SelectedLabelsGrid. The hover and menu-select handlers fill
' one shared help panel, and only when pb_bHelpContextOn is set.
Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic


Partial Public Class frmLabelTasks
	Inherits System.Windows.Forms.Form
	
	
	
	
	
	
	''' <summary>
	''' Merges another label file into the list. The merge dialog runs only for a real .lab path
	''' that the user picked in MergeFileDialog. The path is stored in the global gl_sFileToMerge
	''' instead of a local, and the auto-save suppression flag stays raised for the whole dialog and
	''' merge sequence.
	''' </summary>
	Private Sub mnuFileMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMerge.Click
		
		Dim objMergeForm As New frmMerge
		
		If pb_bDetailChangesMade Then
			MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Label Details")
			Exit Sub
			
		Else
			
			' It is lowered again after frmMerge has closed, so the normal save questioning comes
			' back for later detail edits.
			pb_bDontAutoSave = True 'this is for the label details functions in the form itself to prevent automatic save questioning
			
			MergeFileDialog.Title = "Select Label File To Merge..."
			' The "*.lab" placeholder also acts as a filter pattern. A cancelled dialog leaves
			' this value in FileName, and the extension test below rejects it.
			MergeFileDialog.FileName = "*.lab"
			
			MergeFileDialog.ShowDialog()
			
			Try
				
				gl_sFileToMerge = MergeFileDialog.FileName
				MergeFileDialog.Dispose() 'lets mark this object for early annihilation
				
				
				' Three tests must all pass: the name is not empty, it is not the placeholder
				' (compared case-insensitively), and it ends in ".LAB" in any case. For example,
				' "C:\data\stock.lab" passes, "*.lab" fails the second test, and "notes.txt" fails
				' the third.
				If (Len(gl_sFileToMerge) > 0) And Not (UCase(gl_sFileToMerge) = "*.LAB") And (UCase(Strings.Right(gl_sFileToMerge, 4)) = ".LAB") Then
					
					objMergeForm.ShowDialog()
					
				End If
				
			Catch excep As Exception
				
				' Repeats the same path test, so that an exception raised inside the Try still
				' leads to the merge form when a valid .lab path was chosen.
				If (Len(gl_sFileToMerge) > 0) And Not (UCase(gl_sFileToMerge) = "*.LAB") And (UCase(Strings.Right(gl_sFileToMerge, 4)) = ".LAB") Then
					
					objMergeForm.ShowDialog()
					
				End If
				
			End Try
			
			pb_bDontAutoSave = False
			objMergeForm.Dispose() 'now can run our normal save questioning
			MergeFileDialog.Dispose() 'lets mark this object for early annihilation
			
		End If
		
		' DoEvents on both sides of the cursor reset lets pending paint messages from the closed
		' dialogs be processed before and after the cursor returns to default.
		Application.DoEvents()
		
		Me.Cursor = Cursors.Default
		
		Application.DoEvents()
		
	End Sub
	
	''' <summary>
	''' Runs the six validation events EV_VALIDATE_ENTRY0 to EV_VALIDATE_ENTRY5 in order through
	''' bLabelDetailsManager. Because the Ifs are nested, each check runs only when the one before
	''' it returned True, so the first failure stops the chain silently here. After that, a label
	''' type is required. Only then does the list manager receive EV_LIST_ADD and the
	''' pending-changes flag get cleared.
	''' </summary>
	Private Sub butt_Change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butt_Change.Click
		'UPDATE button for label listing
		
		Dim clsDetailsManager As New LabelDetailsEventsManager
		' Created up front but used only after every validation stage and the label type check
		' have passed.
		Dim clsListManager As New LabelListEventsManager
		Dim lRetVal As Long
		
		lRetVal = False
		
		If clsDetailsManager.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY0) = True Then
			If clsDetailsManager.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY1) = True Then
				If clsDetailsManager.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY2) = True Then
					If clsDetailsManager.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY3) = True Then
						If clsDetailsManager.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY4) = True Then
							If clsDetailsManager.bLabelDetailsManager(Me, EV_VALIDATE_ENTRY5) = True Then
								
								'checks out forks are about to update barcode - okay
								If Me.ComboType.SelectedIndex < 1 Then
									
									' SelectedIndex 0 is rejected as well as -1 (nothing chosen),
									' so the first combo entry is never accepted as a label type.
									lRetVal = MsgBox("You must select a Label Type before Adding!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "No Label Type Selected.")
									
									
								Else
									
									'logic tracking that a selection exists
									'it might have been made but not been undone etc
									gl_bSelectionExists = True
									' Both global flags are set before the list event runs, and
									' neither is cleared here.
									gl_bChangeButtonClicked = True
									
									' Passes Me as the form. The context-menu handlers below pass
									' gl_hMainFormHandle instead.
									clsListManager.ListEventsManager(Me, EV_LIST_ADD)
									
									'we've saved details boss
									pb_bDetailChangesMade = False
									
									'get CANCEL button out the way
									butt_Cancel.Focus() 'so that CANCEL button does disappear from underneath user mouse cursor
									txtProductName.Focus()   'so we can start entering a new label for an item
									
								End If
								
							End If
						End If
					End If
				End If
			End If
		End If
		
	End Sub
	
	
	''' <summary>
	''' Shows the paper selection dialog modally. Afterwards it reorders the windows so this form
	''' ends up on top once the dialog is released.
	''' </summary>
	Private Sub mnuOptionsPrintLabelPaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPrintLabelPaper.Click
		
		Dim ObjLabelPaper As frmLabelPaperSelection
		
		ObjLabelPaper = New frmLabelPaperSelection
		
		ObjLabelPaper.ShowDialog()
		
		'put this form behind the put paper selection form
		Me.SendToBack()
		
		' Dispose runs between SendToBack and BringToFront, so the paper form is released while
		' this form is behind, and this form is then raised again.
		ObjLabelPaper.Dispose()
		'bring backon top
		Me.BringToFront()
		
	End Sub
	
	
	''' <summary>
	''' The style context global is set to gl_iChangeAllStyles only for the lifetime of the style
	''' dialog.
	''' </summary>
	Private Sub mnuEditChangeAllLabelTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditChangeAllLabelTypes.Click
		
		Dim objForm As frmDefaultLabelStyle
		
		objForm = New frmDefaultLabelStyle
		
		gl_iLabelStyleContext = gl_iChangeAllStyles
		
		objForm.ShowDialog()
		
		'give this form the focus back
		Me.Focus()
		
		objForm.Dispose()
		
		' Resetting to 0 keeps the change-all context from carrying over into later uses of the
		' shared global.
		gl_iLabelStyleContext = 0
		
	End Sub
	
	
	''' <summary>
	''' The Boolean returned by bInstigateUndoAction is not checked.
	''' </summary>
	Private Sub mnuEditUndo_Click(ByVal sender As System.Object, _
								ByVal e As System.EventArgs) _
								Handles mnuEditUndo.Click
		
		Dim clsListManager As New LabelListEventsManager
		
		clsListManager.bInstigateUndoAction()
		
	End Sub
	
	''' <summary>
	''' Sorts the whole label list. bInvokeUndoActions is called before the array is reordered.
	''' QuickSort then sorts gl_sMasterFileArray over indexes 0 to gl_lMasterFileMax. Finally
	''' EV_LIST_INITIALISE rebuilds the list from the sorted array, so the grid shows the new order.
	''' </summary>
	Private Sub contextChangeAllSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextChangeAllSort.Click
		
		Dim objListQuickSort As New QuickSort
		Dim clsListManager As New LabelListEventsManager
		
		'UNDO ACTIONS
		clsListManager.bInvokeUndoActions()
		
		objListQuickSort.Sort(gl_sMasterFileArray, 0, CInt(gl_lMasterFileMax))
		
		clsListManager.ListEventsManager(gl_hMainFormHandle, EV_LIST_INITIALISE)
		
	End Sub
	
	''' <summary>
	''' Sets one print quantity on every label. It keeps prompting until a whole number from 1 to 99
	''' is applied or the prompt is cancelled. The value is written to both the bound table's "Qty"
	''' column and column 8 of the master array, so the two stores stay in step.
	''' </summary>
	Private Sub contextChangeAllQuantity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextChangeAllQuantity.Click
		
		Dim objLabelsList As LabelListEventsManager
		Dim lCounter As Long
		Dim sValue, sQuantity As String
		
		lCounter = 0
		sQuantity = Nothing
		
		' Each pass either applies a valid value and leaves, leaves on cancel, or shows a warning
		' and asks again.
		Do
			sValue = InputBox("Quantity For All Labels", "Change Quantity", "1")
			
			'a decimal point makes the entered value invalid
			For lCounter = 1 To Len(sValue)
				' Any decimal point turns the input into "X", which fails IsNumeric. This rejects
				' values such as "2.5" or "3." that Val would otherwise accept.
				If Mid(sValue, lCounter, 1) = "." Then
					sValue = "X"
					Exit For
				End If
			Next lCounter
			
			If IsNumeric(sValue) Then
				' Val also reads exponent forms: "1e1" gives 10 and is accepted, while "1e2" gives
				' 100 and fails the range test. Negative input such as "-3" passes IsNumeric but
				' fails the lower bound.
				If Val(sValue) > 0 And Val(sValue) <= 99 Then
					
					objLabelsList = New LabelListEventsManager
					' bInvokeUndoActions runs only after the input is valid, so a rejected or
					' cancelled prompt leaves the list untouched.
					objLabelsList.bInvokeUndoActions()
					
					' Str puts a leading space before positive numbers, so "07" becomes " 7" and
					' is trimmed to "7". This normalises entries such as "07" or "1e1" into plain
					' digits.
					sQuantity = Str(Val(sValue)).Trim(" ")
					
					' The grid is unbound during the bulk edit and rebound once after every row
					' has changed.
					gl_hMainFormHandle.SelectedLabelsGrid.DataSource = Nothing
					
					' The loop assumes table row i and master-array column i describe the same
					' label, and that the table has at least gl_lMasterFileMax + 1 rows.
					For lCounter = 0 To gl_lMasterFileMax
						objListRow = objListTable.Rows(lCounter)
						objListRow.Item("Qty") = sQuantity
						gl_sMasterFileArray(8, lCounter) = sQuantity
					Next lCounter
					
					gl_hMainFormHandle.SelectedLabelsGrid.DataSource = objListTable
					
					Exit Do
					
				Else
					MsgBox("Whole numbers between 1 and 99 are only accepted for quantity values!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Quantity Incorrect")
					
				End If
			Else
				' VB treats an empty string as equal to Nothing, so a cancelled InputBox, which
				' returns "", produces no warning.
				If Not sValue = Nothing Then
					'MsgBox numeric values were not entered
					MsgBox("Whole numbers between 1 and 99 are only accepted for quantity values!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Quantity Incorrect")
					
				End If
			End If
			
			'in case of the user hitting CANCEL
			If sValue = Nothing Then
				' Leaving on empty input is what ends the loop after Cancel. "X" or an
				' out-of-range number is not empty, so the loop prompts again.
				Exit Do
			End If
			
		Loop
		
	End Sub
	
	''' <summary>
	''' Opens the same style dialog in change-all mode as the Edit menu handler does. Unlike that
	''' handler, it leaves gl_iLabelStyleContext at gl_iChangeAllStyles after the dialog closes.
	''' </summary>
	Private Sub contextChangeAllLabelType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextChangeAllLabelType.Click
		
		Dim objForm As frmDefaultLabelStyle
		
		objForm = New frmDefaultLabelStyle
		
		gl_iLabelStyleContext = gl_iChangeAllStyles
		
		objForm.ShowDialog()
		
		objForm.Dispose()
		
	End Sub
	
	''' <summary>
	''' Selection of every row is delegated to the list manager through EV_LIST_SELECTALL on the
	''' main form.
	''' </summary>
	Private Sub contextChangeAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextChangeAllSelect.Click
		
		Dim clsListManager As New LabelListEventsManager
		
		clsListManager.ListEventsManager(gl_hMainFormHandle, EV_LIST_SELECTALL)
		
	End Sub
	
	''' <summary>
	''' Sets gl_RTF_CONTEXT to the information guide before opening the RTF help dialog. The
	''' DoEvents calls between the steps let pending messages be processed, and Me.Update repaints
	''' this form once the dialog has gone.
	''' </summary>
	Private Sub mnuHelpLabelTasksDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpLabelTasksDescription.Click
		
		Dim objForm As New frmRtfHelpGuide
		
		gl_RTF_CONTEXT = gl_INFORMATION_RTF
		Application.DoEvents()
		
		objForm.ShowDialog()
		Application.DoEvents()
		objForm.Dispose() 'let's mark this guy for early annihilation
		Application.DoEvents()
		
		Me.Update()
		Application.DoEvents()
		
	End Sub
	
	
	
	''' <summary>
	''' Saves the open label file. It does nothing unless gl_bFileOpen is set. With no current name,
	''' it asks for one in SaveFileDialog, starting in gl_sLastAccessedPath. With a current name, it
	''' saves there and updates gl_sLastAccessedPath to that file's folder. On a failed save it
	''' shows a message and returns before UpdateFileName is reached.
	''' </summary>
	Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
		
		Dim sFileName As String
		Dim lResponse As Long
		Dim lIterate2 As Long
		Dim lCharPos As Long
		Dim lLastSeparatorPos As Long
		Dim objFileIO As FileIO
		
		lResponse = 0
		lIterate2 = 0
		lCharPos = 0
		lLastSeparatorPos = 0
		objFileIO = New FileIO
		Dim clsDetailsManager As New LabelDetailsEventsManager
		
		' Same guard as the merge command: pending Label Details edits must be added, updated or
		' cleared first.
		If pb_bDetailChangesMade Then
			MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Label Details")
			Exit Sub
		End If
		
		If gl_bFileOpen Then 'there is a file open to save - if we did a save this would be a given
			If VB.Len(gl_sFileName) = 0 Then 'there is not yet a file name for this file so we better get one if the user wants it
				
				SaveFileDialog.Title = "Save Label File..."
				'start user off in the last accessed label file directory
				SaveFileDialog.InitialDirectory = gl_sLastAccessedPath
				' A cancelled dialog leaves this "*.LAB" placeholder in FileName, and the leading
				' "*" then fails the test below.
				SaveFileDialog.FileName = "*.LAB"
				SaveFileDialog.ShowDialog()
				
				Try
					
					' The name must not start with "*" and must end in ".LAB" in any case. For
					' example, "C:\labels\shop.lab" is saved, while the untouched placeholder
					' "*.LAB" is skipped without any message.
					sFileName = SaveFileDialog.FileName
					
					'if we get a result from our dialog...
					If (Strings.Left(sFileName, 1) <> "*") And (Strings.Right(UCase(sFileName), 4) = ".LAB") And (VB.Len(sFileName) > 0) Then
						
						' Saves through bFileManager with SAVE_OP and MASTER_FILE. A False result
						' shows the failure message and skips UpdateFileName.
						If objFileIO.bFileManager(Me, SAVE_OP, MASTER_FILE, sFileName) = False Then
							
							lResponse = MsgBox("Could Not Save File " & sFileName, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Label Tasks")
							Exit Sub
							
						End If
						
					End If
					
				Catch excep As Exception
					
					
					'if we get a result from our dialog...
					If (Not (Strings.Left(sFileName, 1) = "*")) And (Strings.Right(UCase(sFileName), 4) = ".LAB") And (Len(sFileName) > 0) Then
						
						' The Catch repeats the same test and save, so that an exception raised in
						' the Try can still end in a save for a valid name.
						If objFileIO.bFileManager(Me, SAVE_OP, MASTER_FILE, sFileName) = False Then
							
							lResponse = MsgBox("Could Not Save File " & sFileName, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Label Tasks")
							Exit Sub
							
						End If
						
					End If
					
				End Try
				
				
			Else 'there is an existing valid file name to save to which we retrieved following last save
				
				
				'SAVE current file
				If (VB.Len(gl_sFileName) > 0) And (UCase(Strings.Right(gl_sFileName, 4)) = ".LAB") And objFileIO.bFileManager(Me, SAVE_OP, MASTER_FILE, gl_sFileName) = False Then
					' Shown only when the save returned False and the name ends in .LAB. The If
					' above uses And, which evaluates every operand, so bFileManager runs whenever
					' this branch is reached, whatever the name's extension.
					lResponse = MsgBox("Could Not Save File " & gl_sFileName, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Label Tasks")
					Exit Sub
				End If
				
				'loop traverses string in attempt to arrive at stop point
				For lCharPos = 1 To VB.Len(gl_sFileName)
					' Both backslash and forward slash count as separators, and the loop keeps the
					' last one it finds. For "C:\labels\shop.lab" that is position 10, so the
					' stored path becomes "C:\labels\". With no separator the position stays 0 and
					' Mid returns an empty path.
					If Mid(gl_sFileName, lCharPos, 1) = "\" Or Mid(gl_sFileName, lCharPos, 1) = "/" Then
						lLastSeparatorPos = lCharPos
					End If
				Next lCharPos
				
				gl_sLastAccessedPath = Mid(gl_sFileName, 1, lLastSeparatorPos)
				
			End If
			
			' Runs after either branch, including when the new-name dialog was cancelled and
			' nothing was saved.
			Call UpdateFileName(gl_hMainFormHandle, gl_sFileName)
			
		End If
		
	End Sub
	
	''' <summary>
	''' This and every hover and select handler after it follow one pattern: only when
	''' pb_bHelpContextOn is set, each shows Help11 and writes a title and text into lblHelpTitle
	''' and lblHelpContext. None of these handlers hides the panel again, so the last text shown
	''' stays until another handler replaces it.
	''' </summary>
	Private Sub txtProductCode_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Product Code"
			lblHelpContext.Text = "Enter the product code for the item. This code will be printed on the label."
		End If
	End Sub
	
	Private Sub txtProductName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductName.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Product Name"
			' The 35-character limit is only stated in the help text here; this handler does not
			' enforce it.
			lblHelpContext.Text = "To print a label for an item, you must enter the name of the product into this box. You cannot create a label without doing so. The product name can be up to 35 letters and numbers. This number includes spaces too."
		End If
	End Sub
	
	Private Sub txtPrice_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Wholesale Price"
			lblHelpContext.Text = "In this box you must enter the wholesale price of the product. You cannot create a label without doing so. The price must be in normal money form with 2 decimal places after the decimal point. Round amounts of money are accepted, such as 2 or 5, but these will be changed to 2.00 or 5.00 after entry is completed. Letters and symbols are not accepted in this box."
		End If
	End Sub
	
	Private Sub txtRSPrice_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRSPrice.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Retail Price"
			lblHelpContext.Text = "In this box you must enter the retail price of the product. You cannot create a label without doing so. The price must be in normal money form with 2 decimal places after the decimal point. Round amounts of money are accepted, such as 2 or 5, but these will be changed to 2.00 or 5.00 after entry is completed. Letters and symbols are not accepted in this box."
		End If
	End Sub
	
	Private Sub txtPackSize_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPackSize.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Pack Size"
			lblHelpContext.Text = "In this box  you enter the number of individual items in each pack.You may want to express a pack size as  420g x 24 or  500ml x 12."
		End If
	End Sub
	
	''' <summary>
	''' Uses MouseEnter rather than MouseHover, so this help appears as soon as the pointer enters
	''' the combo box, without a hover delay.
	''' </summary>
	Private Sub ComboType_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboType.MouseEnter
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Type"
			lblHelpContext.Text = "Use this box to select one of the 4 provided label styles. You must choose a label style for each label you create."
		End If
	End Sub
	
	Private Sub txtBinLocation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBinLocation.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Warehouse Bin Location"
			lblHelpContext.Text = "Use this box to enter the location code of the merchandise. This information will be printed on the label."
		End If
	End Sub
	
	Private Sub txtVAT_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVAT.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "VAT Rate"
			lblHelpContext.Text = "Enter the VAT rate of the product in this box. For example: '12.50' or  '21.00'.  No % sign is required and only decimal number values can be entered here."
		End If
	End Sub
	
	Private Sub txtPromoStart_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoStart.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Promotion Start Information"
			lblHelpContext.Text = "Enter the promotion start information here. This should be in the form of DDMMYY. For example, a promotion may begin on 10/03/2004, so we put this in as 100304. This information appears on the label."
		End If
	End Sub
	
	Private Sub txtPromoEnd_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoEnd.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Promotion End Information"
			lblHelpContext.Text = "Enter the promotion end information here. This should be in the form of DDMMYY. For example, may end on 17/03/2004, so we put this in as 170304. This information appears on the label."
		End If
	End Sub
	
	Private Sub txtQuantityToPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantityToPrint.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Quantity For Printing"
			lblHelpContext.Text = "Use this box to enter how many labels for this product you wish to print each time. Only numbers between 1 and 99 are accepted here."
		End If
	End Sub
	
	Private Sub butt_Add_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_Add.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The ADD Button"
			lblHelpContext.Text = "Click on the ADD button to add the information entered in Label Details to the Label List on the right hand side. Any unsuitable information such as an invalid barcode or missing price / description will be rejected and you will be warned. If you try to ADD something that exists in the Label List, a warning will also come up."
		End If
	End Sub
	
	Private Sub txtBarcode_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBarcode.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Barcode"
			lblHelpContext.Text = "Use the barcode box to enter the barcode or  PLU information for the product, which the label is to represent."
		End If
	End Sub
	
	Private Sub butt_Change_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_Change.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The UPDATE Button"
			lblHelpContext.Text = "Click on the UPDATE button to submit the changes that you have made to the information of an already existing label in the Label List. The changed information will appear promptly in the Label List and the Label Summary. You may only update information when there is a product name, valid price, label type and valid barcode (or no barcode)."
		End If
	End Sub
	
	Private Sub butt_Cancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_Cancel.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The CLEAR Button"
			lblHelpContext.Text = "Click on the CLEAR button to clear all the information off the Label Details boxes. This leaves you a fresh set of boxes to enter new information into."
		End If
	End Sub
	
	Private Sub lblSummaryProductName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryProductName.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Product Name"
			' The summary-label handlers from here on share one explanation text and differ only
			' in their titles.
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryPackSize_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryPackSize.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Pack Size"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryPrice_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryPrice.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Wholesale Selling Price"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryRSP_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryRSP.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Retail Selling Price"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryPromoStart_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryPromoStart.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Promotion Start Information"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryPromoEnd_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryPromoEnd.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Promotion End Information"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryVATrate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryVATrate.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Product VAT Information"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryProductCode_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryProductCode.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Product code information"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryBarcode_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryBarcode.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Trading Unit Code (Barcode)"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub lblSummaryBINLocation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSummaryBINlocation.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "Label Summary - Bin Location Information"
			lblHelpContext.Text = "In the Label Summary you can see all your entered label information on a summary label. The label layout does not match the layout of any label you will be printing, but simply confirms for you that your entry has been accepted."
		End If
	End Sub
	
	Private Sub butt_PrintLabels_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_PrintLabels.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The PRINT LABELS Button"
			lblHelpContext.Text = "Click on the PRINT LABELS button to print the labels you have selected. In accordance with your label style(s) chosen a selection window will come up enabling you to select and print the labels with their individual label styles. Don't forget to equip your printer with the correct paper when you use pre-printed label paper from a supplier or from our 'Print Label Paper' facility, which you can find in the 'Options' menu."
		End If
	End Sub
	
	Private Sub butt_Delete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_Delete.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The DELETE Button"
			lblHelpContext.Text = "Click here to delete any highlighted labels on the Label List. To highlight more than 1 label simply click on the very left of the Label List and drag the cursor down the left hand side of the list. To finish the selection, simply let go of the mouse button."
		End If
	End Sub
	
	''' <summary>
	''' Two handlers in this file are attached to butt_Preview.MouseHover. Both run on the same
	''' hover, and whichever runs second decides which text stays in the panel.
	''' </summary>
	Private Sub butt_Preview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_Preview.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The PRODUCT LIST Button"
			lblHelpContext.Text = "Click on the PRODUCT LIST button to display a detailed list of labels currently in the list and to have the option to print out the contents of the list."
		End If
	End Sub
	
	Private Sub butt_SelectAll_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_SelectAll.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			' The title is read from the button's current text instead of a fixed string, so it
			' follows any change to the button caption.
			lblHelpTitle.Text = butt_SelectAll.Text
			lblHelpContext.Text = "Click on this button to receive a pull down menu containing options allowing you to change the contents of the whole list shown above in a variety of ways."
		End If
	End Sub
	
	Private Sub SelectedLabelsGrid_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectedLabelsGrid.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The LABEL LIST"
			lblHelpContext.Text = "This list displays the Product Description, Quantity For Printing, Label Type (3 Across, 2 Across, Large & Extra Large) and selection status of each label in the Label File currently open. Left clicking on the very left corner and dragging down allows you to highlight an entire region. Right clicking on the list would bring up a drop down menu with a variety of options including Delete, Undo, Find, Sort, Label Type Change etc. Left click on the 'Print' column to select or unselect a label."
		End If
	End Sub
	
	Private Sub butt_FindLabel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_FindLabel.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The FIND Button"
			lblHelpContext.Text = "Selecting this option causes a FIND window to pop up, into which you can enter Product Name or Barcode information to search for. Exact product names are not required to search for a range of items with a similar name, but using more exact descriptions will yield the most accurate search results."
		End If
	End Sub
	
	''' <summary>
	''' A second handler on the same MouseHover event as butt_Preview_MouseHover, with the same
	''' title but shorter help text.
	''' </summary>
	Private Sub butt_Preview_Hover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butt_Preview.MouseHover
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = "The PRODUCT LIST Button"
			lblHelpContext.Text = "Click here to get a detailed list of the items shown in the Label List, there is also the option to print out this list."
			
		End If
		
	End Sub
	
	''' <summary>
	''' The menu Select event fires when the menu item is highlighted, so this help appears before
	''' anything is clicked. The title comes from the menu's own text.
	''' </summary>
	Private Sub mnuFile_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile.Select
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFile.Text
			lblHelpContext.Text = "Clicking on the FILE menu will present a number of options relating to existing or new Label Files which are used to store the Shelf Edge Label information. Hover your mouse pointer over some of the File Menu options to learn more about them."
		End If
		
	End Sub
	
	''' <summary>
	''' Like the File menu handler, it takes its title from the item's text and runs when the item
	''' is highlighted, not when it is clicked.
	''' </summary>
	Private Sub mnuFileNew_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileNew.Select
		
		If pb_bHelpContextOn Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileNew.Text
			lblHelpContext.Text = "Click on 'New' to create a new label file."
			
		End If
		
	End Sub
	
End Class
