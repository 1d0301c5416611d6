' Shows context help text for menu items, rescales the form's controls in proportion to the form,
' and runs the label list's context menu actions and help toggles. Each menu Select handler fills
' the Help11 panel only while pb_bHelpContextOn is set, and the Interactive Help toggle and the
' help-off button set and clear that flag. DoRegObjects records each control's original bounds
' into regArray through ObjReg, and ResizeEvent later reads them back through ObjResize in the
' same order, so the two call lists must stay in step. The list actions edit rows of
' gl_sMasterFileArray for each grid row selected, mirror the new value into the bound objListTable
' row and then repaint the grid.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic

Partial Public Class frmLabelTasks
	Inherits System.Windows.Forms.Form
#Region "HELP SECTION"
	
	''' <summary>
	''' Every Select handler here follows one pattern: when context help is on, it shows the Help11
	''' panel, copies the menu item's own caption into the title label and puts a fixed explanation
	''' into the context label; when help is off nothing changes.
	''' </summary>
	Private Sub mnuFileOpen_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileOpen.Text
			lblHelpContext.Text = "Click on 'Open' to select a previously created label file from a list."
		End If
		
	End Sub
	
	Private Sub mnuFileSaveAs_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileSaveAs.Text
			lblHelpContext.Text = "Save currently open label file under a name and in a place of your choice."
		End If
		
	End Sub
	
	Private Sub mnuFileSave_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileSave.Text
			lblHelpContext.Text = "Save currently open label file under the current name."
		End If
		
	End Sub
	
	Private Sub mnuFileClose_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileClose.Text
			lblHelpContext.Text = "Close a label file which is currently open."
		End If
		
	End Sub
	
	Private Sub mnuFileMerge_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileMerge.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileMerge.Text
			lblHelpContext.Text = "This option enables you to merge different Label Files into a currently open or new Label File."
		End If
		
	End Sub
	
	Private Sub mnuFilePrint_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFilePrint.Text
			lblHelpContext.Text = "Select 'Print' to either print selected labels or to print a product list containing the labels in the label file currently open."
		End If
		
	End Sub
	
	Private Sub mnuFileExit_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuFileExit.Text
			lblHelpContext.Text = "Select 'Exit' to close down Label Tasks."
		End If
		
	End Sub
	
	Private Sub mnuEdit_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuEdit.Text
			lblHelpContext.Text = "The Edit Menu provides options to make various changes to the Label List."
		End If
		
	End Sub
	
	Private Sub mnuEditUndo_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditUndo.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuEditUndo.Text
			lblHelpContext.Text = "Click on 'Undo' to step back on the last change made to the Label List."
		End If
		
	End Sub
	
	Private Sub mnuEditSelectAll_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSelectAll.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuEditSelectAll.Text
			' The sentence is built from the caption itself, so a caption of "Select All" yields
			' "Click on 'Select All' to select all in the Label List."
			lblHelpContext.Text = "Click on '" & mnuEditSelectAll.Text & "' to " & LCase(mnuEditSelectAll.Text) & " in the Label List."
		End If
		
	End Sub
	
	Private Sub mnuEditDelete_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditDelete.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuEditDelete.Text
			lblHelpContext.Text = "Click here to delete any highlighted labels on the Label List. To highlight more than 1 label simply click on the very left of the Label List and drag the cursor down the left hand side of the list. To finish the selection, simply let go of the mouse button."
		End If
		
	End Sub
	
	Private Sub mnuEditFind_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditFind.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuEditFind.Text
			lblHelpContext.Text = "Selecting this option causes a FIND window to pop up, into which you can enter Product Name or Barcode information to search for. Exact product names are not required to search for a range of items with a similar name, but using more exact descriptions will yield the most accurate search results."
		End If
		
	End Sub
	
	Private Sub mnuEditChangeAllLabelTypes_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditChangeAllLabelTypes.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuEditChangeAllLabelTypes.Text
			' The caption is quoted inside the text, so renaming the menu item updates the help
			' sentence without editing it here.
			lblHelpContext.Text = "Use '" & mnuEditChangeAllLabelTypes.Text & "' to change all labels in the list into one chosen Label Type."
		End If
		
	End Sub
	
	Private Sub mnuTools_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTools.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuTools.Text
			lblHelpContext.Text = "The Tools menu contains a special set of facilities to Import / Export label information from and to other systems."
		End If
		
	End Sub
	
	Private Sub mnuToolsImport_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsImport.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuToolsImport.Text
			lblHelpContext.Text = "Click on '" & mnuToolsImport.Text & "' " & "when you want to import information from a spreadsheet using a  *.CSV file. You may only import information into a new or empty label file."
			' In the demo build a second line is appended after a carriage return (Chr(13)), so
			' the restriction shows below the normal explanation.
			If gl_bIsDemo = True Then
				lblHelpContext.Text = lblHelpContext.Text & Chr(13) & "This feature is only available in the registered version of " & gl_sApplicationName & "and not in this 15 use evaluation."
			End If
		End If
		
	End Sub
	
	Private Sub mnuToolsExport_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsExport.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuToolsExport.Text
			lblHelpContext.Text = "Click on '" & mnuToolsExport.Text & "' " & "when you want to export information form a Label List to a  *.TXT file."
			If gl_bIsDemo = True Then
				lblHelpContext.Text = lblHelpContext.Text & Chr(13) & "This feature is only available in the registered version of " & gl_sApplicationName
			End If
		End If
		
	End Sub
	
	Private Sub mnuOptions_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuOptions.Text
			' The caption is embedded mid-sentence, as in "The Options menu presents...".
			lblHelpContext.Text = "The " & mnuOptions.Text & " menu presents a set of options concerning your labels."
		End If
		
	End Sub
	
	Private Sub mnuOptionsUseLabelDefault_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsUseLabelDefault.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuOptionsUseLabelDefault.Text
			lblHelpContext.Text = "Clicking on this option allows you to select a default label style when you are going to print out your labels later on."
		End If
		
	End Sub
	
	Private Sub mnuOptionsAutoSave_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsAutoSave.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuOptionsAutoSave.Text
			lblHelpContext.Text = "If you have already given a label file a name, then clicking on this option will allow you to automatically save your work every five minutes."
		End If
		
	End Sub
	
	Private Sub mnuOptionsPrintLabelPaper_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionsPrintLabelPaper.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = True
			lblHelpTitle.Text = mnuOptionsPrintLabelPaper.Text
			lblHelpContext.Text = "This option allows you to print various styles of bordered and shaded label paper."
			' Same demo-only suffix pattern as Import and Export: the base text is written first
			' and the notice is appended to it.
			If gl_bIsDemo = True Then
				lblHelpContext.Text = lblHelpContext.Text & Chr(13) & "This option is only available on the Registered version of " & gl_sApplicationName
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Selecting the Help menu hides the help panel rather than filling it, and only while context
	''' help is on.
	''' </summary>
	Private Sub mnuHelp_Select(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Select
		
		If pb_bHelpContextOn = True Then
			Help11.Visible = False
		End If
		
	End Sub
	
#End Region
	
#Region "RESIZE EVENT REGISTRATION"
	
	''' <summary>
	''' Scales every registered control to the current form size, then restores visibility on the
	''' first pass. Each ObjResize call consumes the next regArray slot through iObjRef, so this
	''' list must name the same controls in the same order as DoRegObjects.
	''' </summary>
	Public Sub ResizeEvent(ByVal sender As Object, ByVal e As EventArgs)
		
		Dim methodAdj As New Adjust_DataGrid
		Dim methodList As New LabelListEventsManager
		
		' Hide the form while it is starting
		If pb_bStarting Then Me.Visible = False
		
		' The first control here must match the first control registered in DoRegObjects, because
		' iObjRef starts at 0 on each pass.
		ObjResize(Me.lblSummaryBarcode)
		ObjResize(Me.lblSummaryPackSize)
		ObjResize(Me.lblSummaryPrice)
		ObjResize(Me.lblSummaryProductName)
		ObjResize(Me.LabelListGroup)
		ObjResize(Me.butt_Add)
		ObjResize(Me.butt_Cancel)
		ObjResize(Me.butt_Change)
		ObjResize(Me.butt_Delete)
		ObjResize(Me.butt_FindLabel)
		ObjResize(Me.butt_Preview)
		ObjResize(Me.butt_PrintLabels)
		ObjResize(Me.butt_SelectAll)
		ObjResize(Me.checkSelectedForPrinting)
		ObjResize(Me.ComboType)
		ObjResize(Me.CompanyLogo)
		ObjResize(Me.DetailLabel1)
		ObjResize(Me.DetailLabel2)
		ObjResize(Me.DetailLabel3)
		ObjResize(Me.DetailLabel4)
		ObjResize(Me.DetailLabel5)
		ObjResize(Me.DetailLabel7)
		ObjResize(Me.DetailsGroup)
		ObjResize(Me.EvaluationPicture)
		ObjResize(Me.GroupBox3)
		ObjResize(Me.IdlePanel)
		ObjResize(Me.Label6)
		' These four summary labels are registered twice in DoRegObjects, so they are resized
		' twice here to consume both slots and keep the later indexes aligned.
		ObjResize(Me.lblSummaryBarcode)
		ObjResize(Me.lblSummaryPackSize)
		ObjResize(Me.lblSummaryPrice)
		ObjResize(Me.lblSummaryProductName)
		ObjResize(Me.SummaryPanel)
		ObjResize(Me.txtBarcode)
		ObjResize(Me.txtPackSize)
		ObjResize(Me.txtPrice)
		ObjResize(Me.txtProductName)
		ObjResize(Me.txtQuantityToPrint)
		
		ObjResize(Me.ProductPicture)
		ObjResize(Me.lblLabelSummary)
		ObjResize(Me.Help11)
		ObjResize(Me.HelpIcon)
		ObjResize(Me.lblHelpTitle)
		ObjResize(Me.lblHelpContext)
		
		ObjResize(Me.lblTotalLabel)
		ObjResize(Me.lblLabelTotal)
		ObjResize(Me.lblSelectedTotal)
		ObjResize(Me.lblTotalSelectedLabel)
		ObjResize(Me.ListProgressBar)
		ObjResize(Me.lblHelpOnOff)
		ObjResize(Me.lblCurrency)
		ObjResize(Me.SelectedLabelsGrid)
		' Grid column widths and the list selection are only recalculated when the list holds
		' labels.
		If gl_bListEmpty = False Then
			' Adjust column widths
			' NOTE: "300" IS AN APPROX VALUE TO SUBTRACT THE 
			' WIDTH OF THE SCROLLBAR WITHIN THE GRID
			' but this value seems to not be a constant for all systems
			Call Adjust_DataGrid.ColWidthNegotiate(SelectedLabelsGrid, gl_lMasterFileMax, 300)
			' Re-runs list selection handling so the grid reflects the current row after its
			' geometry changed.
			Call methodList.ListEventsManager(Me, EV_LIST_SELECT)
		End If
		
		ObjResize(Me.txtRSPrice)
		ObjResize(Me.txtProductCode)
		ObjResize(Me.txtBinLocation)
		ObjResize(Me.txtVAT)
		ObjResize(Me.txtPromoStart)
		ObjResize(Me.txtPromoEnd)
		ObjResize(Me.Label1)
		ObjResize(Me.Label2)
		ObjResize(Me.Label3)
		ObjResize(Me.Label4)
		ObjResize(Me.Label5)
		ObjResize(Me.Label7)
		ObjResize(Me.lblSummaryVATrate)
		ObjResize(Me.lblSummaryBINlocation)
		ObjResize(Me.lblSummaryProductCode)
		ObjResize(Me.lblSummaryPromoStart)
		ObjResize(Me.lblSummaryPromoEnd)
		ObjResize(Me.lblSummaryRSP)
		
		' If resize is complete reset start of controls index
		iObjRef = 0
		' The form is shown again only after the first full pass, and clearing pb_bStarting means
		' later resizes leave it visible.
		If pb_bStarting = True Then Me.Visible = True
		pb_bStarting = False
		
	End Sub
	
	''' <summary>
	''' Records original geometry for each control that ResizeEvent scales. The order here defines
	''' the regArray slot of each control, so ResizeEvent must list them identically, including the
	''' four summary labels named twice.
	''' </summary>
	Public Sub DoRegObjects()
		ObjReg(lblSummaryBarcode)
		ObjReg(lblSummaryPackSize)
		ObjReg(lblSummaryPrice)
		ObjReg(lblSummaryProductName)
		ObjReg(LabelListGroup)
		ObjReg(Me.butt_Add)
		ObjReg(Me.butt_Cancel)
		ObjReg(Me.butt_Change)
		ObjReg(Me.butt_Delete)
		ObjReg(Me.butt_FindLabel)
		ObjReg(Me.butt_Preview)
		ObjReg(Me.butt_PrintLabels)
		ObjReg(Me.butt_SelectAll)
		ObjReg(Me.checkSelectedForPrinting)
		ObjReg(Me.ComboType)
		ObjReg(Me.CompanyLogo)
		ObjReg(Me.DetailLabel1)
		ObjReg(Me.DetailLabel2)
		ObjReg(Me.DetailLabel3)
		ObjReg(Me.DetailLabel4)
		ObjReg(Me.DetailLabel5)
		ObjReg(Me.DetailLabel7)
		ObjReg(Me.DetailsGroup)
		ObjReg(Me.EvaluationPicture)
		ObjReg(Me.GroupBox3)
		ObjReg(Me.IdlePanel)
		ObjReg(Me.Label6)
		ObjReg(Me.lblSummaryBarcode)
		ObjReg(Me.lblSummaryPackSize)
		ObjReg(Me.lblSummaryPrice)
		ObjReg(Me.lblSummaryProductName)
		
		ObjReg(Me.SummaryPanel)
		ObjReg(Me.txtBarcode)
		ObjReg(Me.txtPackSize)
		ObjReg(Me.txtPrice)
		ObjReg(Me.txtProductName)
		ObjReg(Me.txtQuantityToPrint)
		ObjReg(Me.ProductPicture)
		ObjReg(Me.lblLabelSummary)
		ObjReg(Me.Help11)
		ObjReg(Me.HelpIcon)
		ObjReg(Me.lblHelpTitle)
		ObjReg(Me.lblHelpContext)
		
		ObjReg(Me.lblTotalLabel)
		ObjReg(Me.lblLabelTotal)
		ObjReg(Me.lblSelectedTotal)
		ObjReg(Me.lblTotalSelectedLabel)
		ObjReg(Me.ListProgressBar)
		ObjReg(Me.lblHelpOnOff)
		ObjReg(Me.lblCurrency)
		ObjReg(Me.SelectedLabelsGrid)
		ObjReg(Me.txtRSPrice)
		ObjReg(Me.txtProductCode)
		ObjReg(Me.txtBinLocation)
		ObjReg(Me.txtVAT)
		ObjReg(Me.txtPromoStart)
		ObjReg(Me.txtPromoEnd)
		ObjReg(Me.Label1)
		ObjReg(Me.Label2)
		ObjReg(Me.Label3)
		ObjReg(Me.Label4)
		ObjReg(Me.Label5)
		ObjReg(Me.Label7)
		ObjReg(Me.lblSummaryVATrate)
		ObjReg(Me.lblSummaryBINlocation)
		ObjReg(Me.lblSummaryProductCode)
		ObjReg(Me.lblSummaryPromoStart)
		ObjReg(Me.lblSummaryPromoEnd)
		ObjReg(Me.lblSummaryRSP)
	End Sub
	
	''' <summary>
	''' Saves one control's bounds into the next regArray row and advances iRegRef, so registration
	''' fills rows sequentially from wherever iRegRef currently stands.
	''' </summary>
	Public Sub ObjReg(ByVal obj As Control)
		' Column 1 holds Left, 2 Top, 3 Width and 4 Height; ObjResize reads the same columns.
		regArray(iRegRef, 1) = obj.Left
		regArray(iRegRef, 2) = obj.Top
		regArray(iRegRef, 3) = obj.Width
		regArray(iRegRef, 4) = obj.Height
		iRegRef = iRegRef + 1
	End Sub
	
	''' <summary>
	''' Sets a control's bounds to its registered bounds multiplied by the ratio of the current form
	''' size to the sizes held in iFormArray(1) for width and iFormArray(2) for height.
	''' </summary>
	Public Sub ObjResize(ByVal obj As Control)
		
		' For example, with Me.Width 800, iFormArray(1) 400 and a registered width of 100, the new
		' width is 800 / 400 * 100 = 200; under Option Strict Off the Double result is converted
		' implicitly to the integer property.
		obj.Width = Me.Width / iFormArray(1) * regArray(iObjRef, 3)
		' Controls named ScrollUpPanel or ScrollDownPanel keep their current height; only their
		' width and position are scaled.
		If obj.Name <> "ScrollUpPanel" And obj.Name <> "ScrollDownPanel" Then obj.Height = Me.Height / iFormArray(2) * regArray(iObjRef, 4)
		obj.Left = Me.Width / iFormArray(1) * regArray(iObjRef, 1)
		obj.Top = Me.Height / iFormArray(2) * regArray(iObjRef, 2)
		' The shared index advances one slot per call, which is why ResizeEvent resets it to 0
		' after its last control.
		iObjRef = iObjRef + 1
		
		' Lets the form process pending messages after each control, so the layout repaints
		' progressively during a resize.
		Application.DoEvents()
		
	End Sub
	
#End Region
	
#Region "SIZING CONTROL SECTION"
	
	''' <summary>
	''' The order form opens only in the demo build; a registered copy returns at once. The dialog
	''' is modal and is disposed once it closes.
	''' </summary>
	Private Sub mnuHelpOrderRegisteredVersion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpOrderRegisteredVersion.Click
		Dim frmOrderFormObject As New frmOrderDetails
		'Perform Security checks
		If gl_bIsDemo = False Then
			Exit Sub
		End If
		Application.DoEvents()
		frmOrderFormObject.ShowDialog()
		Application.DoEvents()
		frmOrderFormObject.Dispose()
		Application.DoEvents()
	End Sub
#End Region
	
#Region "CONTEXT MENU ITEMS SECTION"
	
	''' <summary>
	''' Returns True when any of the five label detail text boxes currently has keyboard focus, and
	''' False otherwise.
	''' </summary>
	Private Function bDataViewStillHasFocus() As Boolean
		If txtProductCode.Focused Or txtProductName.Focused Or txtPrice.Focused Or txtPackSize.Focused Or txtQuantityToPrint.Focused Then
			Return True
		Else
			Return False
		End If
	End Function
	
	''' <summary>
	''' The menu number and the type index differ by one: item 1 passes 2, and that index is used
	''' both as the stored type and as the ComboType item.
	''' </summary>
	Private Sub mnucontextLabelListChangeTypeTo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListChangeTypeTo1.Click
		
		Call bChangeLabelTypes(2)
		
	End Sub
	
	''' <summary>
	''' Sets the label type of every selected grid row and returns True, or returns False if any
	''' step throws. An undo snapshot is built first, so the change can be stepped back.
	''' </summary>
	Public Function bChangeLabelTypes(ByVal iTypeArg As Integer) As Boolean
		Dim methodList As New LabelListEventsManager
		Dim lCount As Long
		
		lCount = 0
		
		' Raised before the list is edited and left set on return.
		gl_bIgnoreColClick = True
		
		Try
			' BUILD THE UNDO CONTROL ARRAY
			Call methodList.bInvokeUndoActions()
			
			' Row indexes run from 0 to gl_lMasterFileMax inclusive, and each one is checked
			' against the grid selection.
			For lCount = 0 To gl_lMasterFileMax
				If SelectedLabelsGrid.IsSelected(lCount) Then
					' Str of a positive number keeps a leading space, so type 2 is stored as " 2"
					' in column 4.
					gl_sMasterFileArray(4, lCount) = Str(iTypeArg)
					objListRow = objListTable.Rows(lCount)
					' The grid's "Label Type" cell shows the combo entry at the same index, so
					' iTypeArg must be a valid ComboType index.
					objListRow("Label Type") = ComboType.Items(iTypeArg)
				End If
			Next lCount
			' Mono's grid does not repaint rows whose bound values change.
			SelectedLabelsGrid.Refresh()
			
			Return True
			
		Catch ex As Exception
			' An exception partway through the loop leaves the rows already changed as they are,
			' with the undo snapshot still in place.
			Return False
		End Try
		
	End Function
	
	Private Sub mnucontextLabelListChangeTypeTo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListChangeTypeTo2.Click
		
		Call bChangeLabelTypes(3)
		
	End Sub
	
	Private Sub mnucontextLabelListChangeTypeTo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListChangeTypeTo3.Click
		
		Call bChangeLabelTypes(4)
		
	End Sub
	
	''' <summary>
	''' Takes an undo snapshot, sorts gl_sMasterFileArray over rows 0 to gl_lMasterFileMax, then
	''' rebuilds the grid from the sorted array through the main form handle.
	''' </summary>
	Private Sub mnucontextLabelListSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListSort.Click
		
		Dim methodSort As New QuickSort
		Dim methodList As New LabelListEventsManager
		
		gl_bIgnoreColClick = True
		
		' BUILD UNDO CONTROL ARRAY
		Call methodList.bInvokeUndoActions()
		
		' SORT THE ARRAY PROPER
		Call methodSort.Sort(gl_sMasterFileArray, 0, CInt(gl_lMasterFileMax))
		
		' RE-INITIALISE THE LIST
		Call methodList.ListEventsManager(gl_hMainFormHandle, EV_LIST_INITIALISE)
		
	End Sub
	
	''' <summary>
	''' Deletion, including its handling of the selected rows, is delegated to the list events
	''' manager.
	''' </summary>
	Private Sub mnucontextLabelListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListDelete.Click
		
		Dim methodList As New LabelListEventsManager
		
		Call methodList.ListEventsManager(Me, EV_LIST_DELETE)
		
	End Sub
	
	''' <summary>
	''' Sets the column-click flag and then reuses the Edit menu's Find handler, so both routes show
	''' the same Find window.
	''' </summary>
	Private Sub mnucontextLabelListFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListFind.Click
		
		gl_bIgnoreColClick = True
		
		Call mnuEditFind_Click(Me, e)
		
	End Sub
	
	''' <summary>
	''' Undo is delegated wholly to LabelListEventsManager.
	''' </summary>
	Private Sub mnucontextLabelListUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListUndo.Click
		
		Dim methodList As New LabelListEventsManager
		
		'DoUndo
		Call methodList.bInstigateUndoAction()
		
	End Sub
	
	''' <summary>
	''' Prompts repeatedly for a quantity until the user enters a whole number from 1 to 99 or
	''' cancels. A valid value is written to column 8 of each selected row and to the grid's "Qty"
	''' cell.
	''' </summary>
	Private Sub mnucontextLabelListChangeQuantity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListChangeQuantity.Click
		
		Dim sQty As String
		Dim methodList As New LabelListEventsManager
		Dim lQtyCount As Long
		
		lQtyCount = 0
		' Each pass reads a fresh value; only a valid entry or Cancel leaves the loop.
		Do
			sQty = InputBox("Quantity For Selected Labels", "Change Quantity", "1")
			' Any decimal point turns the input into "X", so "2.5" fails the IsNumeric test below
			' and is rejected rather than truncated.
			For lQtyCount = 1 To Len(sQty)
				If Mid(sQty, lQtyCount, 1) = "." Then
					sQty = "X"
					Exit For
				End If
			Next lQtyCount
			
			If IsNumeric(sQty) Then
				' BUILD THE UNDO CONTROL ARRAY
				Call methodList.bInvokeUndoActions()
				' The undo snapshot is already built before this range test, so a numeric but
				' out-of-range entry such as "150" or "-3" still takes one before it is refused
				' and the prompt repeats.
				If Val(sQty) > 0 And Val(sQty) <= 99 Then
					For lQtyCount = 0 To gl_lMasterFileMax
						If SelectedLabelsGrid.IsSelected(lQtyCount) Then
							' "12" becomes Val 12, Str gives " 12", and the trim leaves "12" for
							' both the array and the grid.
							gl_sMasterFileArray(8, lQtyCount) = Str(Val(sQty)).Trim(" "c)
							objListRow = objListTable.Rows(lQtyCount)
							objListRow("Qty") = gl_sMasterFileArray(8, lQtyCount)
						End If
					Next lQtyCount
					SelectedLabelsGrid.Refresh()
					' Leaves the prompt loop once the rows are updated.
					Exit Sub
				Else
					MsgBox("Whole numbers between 1 and 99 are only accepted for quantity values!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Quantity Not Acceptable")
				End If
				
			ElseIf sQty <> vbNullString Then 'OR IS THE CANCEL BUTTON JUST BEING CLICKED
				
				MsgBox("Whole numbers between 1 and 99 are only accepted for quantity values!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Quantity Not Acceptable")
			End If
			' InputBox returns an empty string on Cancel, and an empty reply exits here after the
			' checks above have shown no message.
			If sQty = vbNullString Then Exit Sub
		Loop 
		
	End Sub
	
	''' <summary>
	''' Before the context menu opens, its six list actions are disabled when the list is empty and
	''' enabled otherwise; Undo is not part of this toggling.
	''' </summary>
	Private Sub contextLabelList_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextLabelList.Popup
		If gl_bListEmpty = True Then
			mnucontextLabelListChangeQuantity.Enabled = False
			mnucontextLabelListChangeType.Enabled = False
			mnucontextLabelListDelete.Enabled = False
			mnucontextLabelListFind.Enabled = False
			mnucontextLabelListSelect.Enabled = False
			mnucontextLabelListSort.Enabled = False
		Else
			mnucontextLabelListChangeQuantity.Enabled = True
			mnucontextLabelListChangeType.Enabled = True
			mnucontextLabelListDelete.Enabled = True
			mnucontextLabelListFind.Enabled = True
			mnucontextLabelListSelect.Enabled = True
			mnucontextLabelListSort.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Marks every selected grid row for printing by storing LABEL_CHECKED in column 7 and the
	''' "Print" cell, then refreshes the check-all and uncheck-all controls.
	''' </summary>
	Private Sub mnucontextLabelListSelect_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListSelect_Select.Click
		
		Dim methodList As New LabelListEventsManager
		Dim lCount As Long = 0
		
		' CHECK ALL SELECTED LABELS
		gl_bIgnoreColClick = True
		For lCount = 0 To gl_lMasterFileMax
			If SelectedLabelsGrid.IsSelected(lCount) Then
				' Column 7 is the print flag that the "Print" grid column mirrors.
				gl_sMasterFileArray(7, lCount) = LABEL_CHECKED
				objListRow = objListTable.Rows(lCount)
				objListRow("Print") = gl_sMasterFileArray(7, lCount)
			End If
		Next lCount
		
		' ENABLE CHECK ALL AND UNCHECK ALL CONTROLS AS REQUIRED
		Call methodList.ToggleListControls()
		
		' Flags unsaved changes so the file counts as modified.
		gl_bChangesMade = True
		SelectedLabelsGrid.Refresh()
		
	End Sub
	
	''' <summary>
	''' Mirror of the select handler: selected rows get LABEL_X in column 7 and the "Print" cell,
	''' and the file is flagged as changed.
	''' </summary>
	Private Sub mnucontextLabelListSelect_Deselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListSelect_Deselect.Click
		
		Dim methodList As New LabelListEventsManager
		Dim lCount As Long = 0
		
		' UNCHECK ALL SELECTED LABELS
		gl_bIgnoreColClick = True
		For lCount = 0 To gl_lMasterFileMax
			If SelectedLabelsGrid.IsSelected(lCount) Then
				gl_sMasterFileArray(7, lCount) = LABEL_X
				objListRow = objListTable.Rows(lCount)
				objListRow("Print") = gl_sMasterFileArray(7, lCount)
			End If
		Next lCount
		
		' ENABLE CHECK ALL AND UNCHECK ALL CONTROLS AS REQUIRED
		Call methodList.ToggleListControls()
		
		gl_bChangesMade = True
		SelectedLabelsGrid.Refresh()
		
	End Sub
	
#End Region
	
#Region "HIDE HELP ITEMS SECTION"
	
	''' <summary>
	''' Turns interactive help fully off, clearing both help flags so the menu Select handlers stop
	''' filling the panel.
	''' </summary>
	Private Sub buttHelpOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttHelpOff.Click
		'whether help is on or off - pointer will not appear
		'to change while cursor focus is elsewhere!
		'HELP BUTTON ALSO RESETS HELP 'ON'
		
		gl_bHelpOn = False
		pb_bHelpContextOn = False
		
		'HIDE THE HELP EXIT BUTTON
		buttHelpOff.Visible = False
		help00.Visible = False
		help01.Visible = False
		Help11.Visible = False
		
		'MOVE TOGGLE HELP OFF
		mnuHelpInterractiveHelp.Checked = False
		
	End Sub
	
#End Region
	
#Region "MAIN MENU ALTERNATIVE MENU ITEMS"
	
	''' <summary>
	''' Printing is refused while the detail panel holds unapplied edits; otherwise it reuses the
	''' Print Labels button handler.
	''' </summary>
	Private Sub mnuFilePrintLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrintLabels.Click
		
		If pb_bDetailChangesMade Then
			MsgBox("You have made changes in 'Label Details', ADD, UPDATE or CLEAR these changes first!", MsgBoxStyle.Information, "Label Details")
			Exit Sub
		End If
		
		Call butt_PrintLabels_Click(Me, e)
		
	End Sub
	
	''' <summary>
	''' Reuses the Preview button handler, so the product list goes through the same path as the
	''' button.
	''' </summary>
	Private Sub mnuFilePrintProductList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrintProductList.Click
		
		Call butt_Preview_Click(Me, e)
		
	End Sub
	
	Private Sub mnuHelpImportExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpImportExport.Click
		Dim frmLabelTasksHelpGuide As New frmRtfHelpGuide
		
		' The help guide reads gl_RTF_CONTEXT to decide its content, so it is set before the
		' dialog is created and shown.
		gl_RTF_CONTEXT = gl_IMPORT_RTF
		
		Application.DoEvents()
		
		frmLabelTasksHelpGuide.ShowDialog()
		
		Application.DoEvents()
		
		frmLabelTasksHelpGuide.Dispose()
		
		Application.DoEvents()
		
		Me.Update()
		
		' THIS CONTROLS SOME ASPECT OF THE DISPLAY WHICH PERSISTS IF THIS EVENT IS NOT CALLED
		Application.DoEvents()
		
	End Sub
	
	''' <summary>
	''' Toggles interactive help based on the menu check mark, keeping the check mark, gl_bHelpOn,
	''' pb_bHelpContextOn and the help controls in agreement.
	''' </summary>
	Private Sub mnuHelpInterractiveHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpInterractiveHelp.Click
		Dim frmIntroHelp As frmHelpIntro
		
		' Turning help off hides the same controls as the help-off button and clears the same
		' flags.
		If mnuHelpInterractiveHelp.Checked Then
			mnuHelpInterractiveHelp.Checked = False
			gl_bHelpOn = False
			pb_bHelpContextOn = False
			Help11.Visible = False
			buttHelpOff.Visible = False
			help01.Visible = False
			help00.Visible = False
		Else
			If mnuHelpInterractiveHelp.Checked = False Then
				
				mnuHelpInterractiveHelp.Checked = True
				gl_bHelpOn = True
				pb_bHelpContextOn = True
				
				Application.DoEvents()
				' Showing help00 raises its VisibleChanged event, which plays the bounce in
				' help00_appear before the handler continues.
				help01.Visible = True
				Application.DoEvents()
				help00.Visible = True
				Application.DoEvents()
				buttHelpOff.Visible = True
				
				' The introduction dialog appears at most once per form instance, and only when a
				' label file is open.
				If pb_bHelpMessageOccurred = False And gl_bFileOpen = True Then
					frmIntroHelp = New frmHelpIntro
					frmIntroHelp.ShowDialog()
					frmIntroHelp.Dispose()
					pb_bHelpMessageOccurred = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Bounces help00 when it becomes visible. VisibleChanged also fires on hiding, so the Visible
	''' test skips that case.
	''' </summary>
	Private Sub help00_appear(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles help00.VisibleChanged
		Dim lBounce As Long
		Dim iCurrentTop As Integer
		Dim iOriginalTop As Integer
		
		lBounce = 0
		iCurrentTop = 0
		iOriginalTop = 0
		
		If help00.Visible = True Then
			iCurrentTop = help00.Top
			iOriginalTop = iCurrentTop
			
			' Two up-and-down moves of 20 with a WaitEvent(50) pause before each step; a top of
			' 100 goes 80, 100, 80, 100.
			For lBounce = 1 To 2
				Call WaitEvent(50)
				iCurrentTop = iCurrentTop - 20
				help00.Top = iCurrentTop
				
				Call WaitEvent(50)
				iCurrentTop = iCurrentTop + 20
				help00.Top = iCurrentTop
				
			Next lBounce
			
			' Restores the recorded top so the control ends exactly where it started.
			help00.Top = iOriginalTop
		End If
		
	End Sub
	
#End Region
	
	''' <summary>
	''' Menu item 0 passes type index 1, continuing the one-higher mapping of the other type items.
	''' </summary>
	Private Sub mnucontextLabelListChangeTypeTo0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucontextLabelListChangeTypeTo0.Click
		
		Call bChangeLabelTypes(1)
		
	End Sub
	
	''' <summary>
	''' Starts the external LabelDesign.exe from gl_sDesignApplicationPath and waits for it to exit;
	''' with an empty path the click does nothing.
	''' </summary>
	Private Sub mnuDesignLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDesignLabels.Click
		
		Try
			
			If Len(gl_sDesignApplicationPath) > 0 Then
				' The full path is wrapped in quotes so a folder containing spaces still parses as
				' one program, and Wait set to True blocks this form until the program closes.
				Shell("""" & gl_sDesignApplicationPath & "\LabelDesign.exe""", AppWinStyle.NormalFocus, True)
				Me.Focus()
			End If
			
		Catch
			' Any failure to start the program, such as a missing file, ends here with a message
			' instead of an unhandled exception.
			MsgBox("The file LabelDesign.exe could not be found, Label Design not available. Try reinstalling Label Design", MsgBoxStyle.Critical, "Label Design Not Found")
			
		End Try
		
	End Sub
	
End Class
