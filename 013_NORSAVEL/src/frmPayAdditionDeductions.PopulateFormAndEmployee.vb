Option Strict Off
Option Explicit On

Imports VELRERIX
Imports System.Math
Imports System.Collections.Generic
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain
Imports NORSAVEL.modGeneric
Imports GalneRen.AutoEnrolment
Imports GalneRen.Messages.Enums

Partial Friend Class frmPayAdditionDeductions
	Inherits System.Windows.Forms.Form
	
	Private Sub PopulateForm()

		On Error GoTo PopulateForm_ERR

		Dim lblnCostings As Boolean
		Dim lobjCompanyExtensions As clsCompanyExtensions
		Dim lobjDataItem As DataItem
		Dim llngCustomerID As Long

		If gobjGlobalData.CurrentConfiguration.UmbrellaCompany Then
			lblUmbrellaExpenses.Visible = True
			chkUmbrellaExp.Visible = True
			' The checkbox is moved to 4390 twips, converted to pixels.
			chkUmbrellaExp.Top = TwipsToPixelsYNET(4390)
		Else
			lblUmbrellaExpenses.Visible = False
			chkUmbrellaExp.Visible = False
		End If

		With lvwAddition
			.View = System.Windows.Forms.View.Details '.lvwReport
			.GridLines = True
			' Headers are hidden, so columns are created with empty captions and told apart only
			' by position.
			.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(2730)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = 20
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1515)
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(870)
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = 77
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With

			' lblnCostings stays False when the lookup fails. Only the first extension row is
			' read.
			lobjCompanyExtensions = New clsCompanyExtensions
			If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyExtensions, "") Then
				If lobjCompanyExtensions.Item(1).Costings = 1 Then
					lblnCostings = True
				Else
					lblnCostings = False
				End If
			End If

			'Create an extra column for Mat and Lab costings if the client has costings subscription
			If lblnCostings Then
				'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'
				With .Columns.Add("")
					.Width = TwipsToPixelsXNET(1100)
					.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
				End With
				'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'
				With .Columns.Add("")
					.Width = TwipsToPixelsXNET(1100)
					.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
				End With
				'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'
				With .Columns.Add("")
					.Width = TwipsToPixelsXNET(10)
					.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
				End With
			End If

			'Create extra columns if the company is job costing
			If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
				'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'
				With .Columns.Add("")
					.Width = 100
					.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
				End With
				'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'
				With .Columns.Add("")
					.Width = 100
					.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
				End With
			End If
		End With

		With lvwDeduction
			.View = System.Windows.Forms.View.Details '.lvwReport
			.GridLines = True
			.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(2729)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(300)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(2670)
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = 20
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				' A zero-width column is not visible to the user.
				.Width = 0
			End With
		End With

		With lvwAEO
			.View = System.Windows.Forms.View.Details '.lvwReport
			.GridLines = True
			.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(3700)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1950)
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1950)
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1950)
				.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
			End With
		End With

		' The subcontractor layout reuses tab 3 (the fourth tab) for retention release and hides
		' the pay, total and holiday-taken controls.
		If gobjGlobalData.CurrentEmployee.Subcontractor Then
			'If the employee is a subcontractor
			With Me
				.tabPayAdditionDeduction.TabPages.Item(3).Text = "Retention Release"
				.fraBasicAdjustment.Visible = False
				.fraListView.Visible = False
				.fraTotalsForPayPeriod.Visible = False
				.fraHolidays.Visible = True
				.lblHolidayTaken.Visible = False
				.lblHolidayHoursDays.Visible = False
				.txtHolidayTaken.Visible = False
				.cmdAddNewAbsence.Visible = False
				.cmdDeleteAbsence.Visible = False
				.cmdSaveAbsence.Text = "Save Retention"
				.cmdUndoAbsence.Text = "Undo Retention"
				' Put labels on form
				SetHolidayCreditsorRetentionLabels(False)

				SetDefaultValues()
			End With
		Else
			tabPayAdditionDeduction.TabPages.Item(3).Text = "Absence Recording"
		End If


		With lvwAbsences
			.View = System.Windows.Forms.View.Details '.lvwReport
			.GridLines = True
			.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None

			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1365)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1184)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(1184)
			End With
			'UPGRADE_WARNING: Add property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0F05661B"'

			With .Columns.Add("")
				.Width = TwipsToPixelsXNET(870)
			End With
		End With
		' Make the displayed readonly fields box coloured
		ShowControlColourTextBox(txtAverageWeeklySAP, qgControlTypeEnum.qgControlTypedisplay)
		ShowControlColourTextBox(txtAverageWeeklySMP, qgControlTypeEnum.qgControlTypedisplay)
		ShowControlColourTextBox(txtAverageWeeklySPP, qgControlTypeEnum.qgControlTypedisplay)
		ShowControlColourTextBox(txtAverageWeeklySSP, qgControlTypeEnum.qgControlTypedisplay)
		ShowControlColourTextBox(txtAverageWeeklyASPP, qgControlTypeEnum.qgControlTypedisplay)
		ShowControlColourTextBox(txtAverageWeeklySharedPL, qgControlTypeEnum.qgControlTypedisplay)

		' If this lookup fails, lblnCostings keeps whatever the first lookup above set. It is not
		' reset to False.
		lobjCompanyExtensions = New clsCompanyExtensions
		If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyExtensions, "") Then
			If lobjCompanyExtensions.Item(1).Costings = 1 Then
				lblnCostings = True
			Else
				lblnCostings = False
			End If
		End If

		' Billing rates depend on a customer. They are loaded only when the customer combo has a
		' selection, since SelectedIndex is -1 when it is empty.
		If lblnCostings Then
			PopulateCustomerCombo()
			If Not (cboCustomerCode.SelectedIndex < 0) Then
				lobjDataItem = cboCustomerCode.Items.Item(cboCustomerCode.SelectedIndex)
				llngCustomerID = CLng(lobjDataItem.ID)
				PopulateBillingRateCode(llngCustomerID)
			End If
			cboCustomerCode.Visible = True
			cboBillingRateCode.Visible = True
			txtPayandBillRef.Visible = True
			lblPayandBill(0).Visible = True
			lblPayandBill(1).Visible = True
			lblPayandBill(2).Visible = True
		Else
			cboCustomerCode.Visible = False
			cboBillingRateCode.Visible = False
			txtPayandBillRef.Visible = False
			lblPayandBill(0).Visible = False
			lblPayandBill(1).Visible = False
			lblPayandBill(2).Visible = False
		End If

		'If the company is job costing then populate the GL code combo
		If gobjGlobalData.Costing = qgCosting.qgCostingJob Then
			PopulateGLCodeCombo()
			PopulateDepartments(gobjGlobalData.CurrentCompany.PKCompany)
		End If

		'set data on the form
		PopulateFormWithData()

		' If this user is a payroll only user then disable the Ee Paid controls as they will never do any holidays etc
		If Not (gobjGlobalData.CurrentUser.QPayMode) Then
			'Make controls invisible that are not needed
			chkLimits.Visible = False
			chkErPaysEe.Visible = False
		End If

		' Disable the Absence Recording tab if the final payment has been actioned
		If My.Forms.frmMain.FinalPayment Then
			tabPayAdditionDeduction.TabPages.Item(3).Enabled = False
			fraAbsenceRecording.Enabled = False
		Else
			tabPayAdditionDeduction.TabPages.Item(3).Enabled = True
			fraAbsenceRecording.Enabled = True
		End If

		'Fault 3638
		'In the Screen Paying-In Wizard Absence Recording became Holiday Recording
		If gobjGlobalData.CurrentEmployee.Subcontractor Then
			tabPayAdditionDeduction.TabPages.Item(3).Text = "Retention Release"
		Else
			tabPayAdditionDeduction.TabPages.Item(3).Text = "Absence Recording"
		End If


		Exit Sub

' Source is replaced only when it is still the bare project name (compared in upper case). An
' error already tagged by a deeper routine keeps its own source when raised again.
PopulateForm_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateForm"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub


	Private Function PopulateDepartments(ByVal vlngPKCompany As Integer) As Boolean
		On Error GoTo PopulateDepartments_ERR
		Dim lblnOK As Boolean
		Dim lobjDepartments As clsDepartments
		Dim lobjDepartment As clsDepartment
		Dim lobjOldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		lobjDepartments = New clsDepartments
		lblnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, lobjDepartments)

		'Add values to the combo
		cboAddDepartment.Items.Clear()

		If lblnOK Then
			For Each lobjDepartment In lobjDepartments.CollectionObj
				' A department with a blank name is shown as "(None)" but keeps its own key.
				If lobjDepartment.DepartmentName = "" Then
					cboAddDepartment.Items.Add(New DataItem(lobjDepartment.PKDepartment, "(None)"))
				Else
					cboAddDepartment.Items.Add(New DataItem(lobjDepartment.PKDepartment, lobjDepartment.DepartmentName))
				End If
			Next lobjDepartment
			' The first department is preselected only when the list has items.
			If cboAddDepartment.Items.Count > 0 Then
				cboAddDepartment.SelectedIndex = 0
			End If
		End If

		System.Windows.Forms.Cursor.Current = lobjOldCursor

		PopulateDepartments = lblnOK

		Exit Function

PopulateDepartments_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateDepartments"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	Private Function PopulateGLCodeCombo() As Boolean


		On Error GoTo PopulateGLCodeCombo_ERR

		Dim llngDefaultGLCode As Integer
		Dim lblnOK As Boolean
		Dim lobjOldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		llngDefaultGLCode = gobjGlobalData.CurrentCompany.PKCompany 'Can't think of a default for this yet

		' The ledger collection is kept at form level, not only in the combo.
		mcolGeneralLedgers = New clsGeneralLedgers
		lblnOK = gobjVELRERIX.TorteTecSelectGLCodesForCompany(llngDefaultGLCode, mcolGeneralLedgers)

		Dim lobjGeneralLedger As clsGeneralLedger
		' This checks the item count, not lblnOK. An empty or failed result just clears the combo,
		' and no item is preselected.
		If mcolGeneralLedgers.Count > 0 Then
			With cboGLCodeAddition
				.Items.Clear()
				For Each lobjGeneralLedger In mcolGeneralLedgers.CollectionObj
					' A blank GL code is listed as "(None)" with its own key.
					If lobjGeneralLedger.GLCode = "" Then
						.Items.Add(New DataItem(lobjGeneralLedger.PKGeneralLedger, "(None)"))
					Else
						.Items.Add(New DataItem(lobjGeneralLedger.PKGeneralLedger, lobjGeneralLedger.GLCode))
					End If
				Next lobjGeneralLedger
			End With
		Else
			cboGLCodeAddition.Items.Clear()
		End If

		'Fault 4251 - Set cursor back to whatever its original shape was
		System.Windows.Forms.Cursor.Current = lobjOldCursor
		lobjGeneralLedger = Nothing

		Exit Function

PopulateGLCodeCombo_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateGLCodeCombo"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	Private Sub PopulateFormWithData()

		On Error GoTo PopulateFormWithData_ERR

		'Employee name
		txtEmployee.Text = mobjEmployee.Forenames & " " & mobjEmployee.Surname
		'Addition code

		'Populate all addition and deduction descriptions from the LUCompanyAddition table
		Call PopulateCombos(qgCboEntityEnum.qgCompanyAddition, Me.cboAdditionDescription)
		'get collection of Company Additions
		Call SetCompanyAdditionsCollection()
		'Deduction code
		Call PopulateCombos(qgCboEntityEnum.qgCompanydeduction, Me.cboDeductionDescription)
		'get collection of Company Deductions
		Call SetCompanyDeductionsCollection()

		' The pension combos are filled before the fund and scheme type collections are loaded.
		PopulatePensionCbos() 'This calls the form's populate function to put values in the comboboxes
		SetPensionFundCollection()
		SetPensionSchemeTypeCollection()

		' When the employee key is 0, the combos and collections are loaded but no employee values
		' are shown.
		If mobjEmployee.PKEmployee <> 0 Then
			Call PopulateCurrentEmployee()
		End If

		Exit Sub

PopulateFormWithData_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateFormWithData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Sub
	
	''' <summary>
	''' Fills a pension scheme combo with the types that suit the employee's NI code letter, matched
	''' on the first character of each. If neither flag is set, the combo is cleared and left empty.
	''' If the scheme lookup fails, the old items stay. If the NI lookup fails, the combo is left
	''' cleared. The result is the outcome of the last lookup.
	''' </summary>
	Private Function PopulatePensionScheme(ByVal vlngLUEntity As qgLookupsEnum, ByRef rctlCombo As System.Windows.Forms.ComboBox, Optional ByVal vblnMainPension As Boolean = False, Optional ByVal vblnAdditionalPension As Boolean = False)
		'FB3070 PadR() has been removed as it is easier to just get the left most character
		'of NI code. Also it makes sense to convert everthing to uppercase.

		Dim lblnOK As Boolean
		Dim lobjPensionScheme As clsLUPensionSchemeType
		Dim lobjNICodeLetter As clsLUNICodes
		Dim strNICode As String

		Dim strPSDescription As String
		Dim lobjOldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current

		Dim colPensionSchemeTypes As clsLUPensionSchemeTypes
		colPensionSchemeTypes = New clsLUPensionSchemeTypes

		lblnOK = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.ID, colPensionSchemeTypes, vblnMainPension, vblnAdditionalPension)

		'Clear combo
		If lblnOK Then
			With rctlCombo
				.Items.Clear()

				'Get the Employee's NICode letter for this payrun
				lobjNICodeLetter = New clsLUNICodes
				lblnOK = gobjVELRERIX.TorteTecSelectEntity("LUNICode", gobjGlobalData.CurrentEmployee.FKLUNICode, lobjNICodeLetter)
				If lblnOK Then

					'* FB48 - Fixes to the function - Change the logic so its simple: strNICode is the first character of the NI code column
					strNICode = LeftString(lobjNICodeLetter.Item(1).NICode, 1)

					For Each lobjPensionScheme In colPensionSchemeTypes.CollectionObj
						'* CR Fix in NI code and Pension Scheme validation logic
						'* CR Fix.  Early exit code now uses first character and
						'* not the trimmed version.  Thus showing the incorrect PS
						'* values for the correct NI codes.

						strPSDescription = LeftString(lobjPensionScheme.Description, 1)

						If vblnMainPension Then

							'* FB48 - Fixes to the pension scheme text: switch replaced for an
							'* if statement in order to stop errors with the select case giving false
							'* positive values incorrectly and hence populating the PS combo with
							'* values never expected to see as they are invalid options.
							'******************************************************************

							Select Case strNICode
								Case "A", "B", "H", "J", "M", "Z"
									' InStr with an empty search string returns 1, so a scheme
									' whose description is empty always passes this test.
									' Otherwise the first character of the description must be one
									' of the listed letters. For example, NI code "A" offers
									' schemes starting with B, H or I, plus "(None)".
									If InStr(1, "B|H|I", strPSDescription) > 0 _
										Or lobjPensionScheme.Description = "(None)" Then
										.Items.Add(New DataItem(lobjPensionScheme.PKLUPensionSchemeType, lobjPensionScheme.Description))
									End If
								Case "D", "E", "c", "L", "C", "I", "K"
									If InStr(1, "A|H|I|B", strPSDescription) > 0 _
										Or lobjPensionScheme.Description = "(None)" Then
										.Items.Add(New DataItem(lobjPensionScheme.PKLUPensionSchemeType, lobjPensionScheme.Description))
									End If
								Case "F", "G", "S"
									If InStr(1, "C|D|E|H|I", strPSDescription) > 0 _
										Or lobjPensionScheme.Description = "(None)" Then
										.Items.Add(New DataItem(lobjPensionScheme.PKLUPensionSchemeType, lobjPensionScheme.Description))
									End If
								Case "X"
									If InStr(1, "H|I", strPSDescription) > 0 _
										Or lobjPensionScheme.Description = "(None)" Then
										.Items.Add(New DataItem(lobjPensionScheme.PKLUPensionSchemeType, lobjPensionScheme.Description))

									End If
							End Select
						ElseIf vblnAdditionalPension Then
							If LeftString(cboSchemeType.Item(0).Text, 1) = "H" Or LeftString(cboSchemeType.Item(0).Text, 1) = "I" Then
								If InStr(1, "H|I", strPSDescription) > 0 _
									Or lobjPensionScheme.Description = "(None)" Then
									.Items.Add(New DataItem(lobjPensionScheme.PKLUPensionSchemeType, lobjPensionScheme.Description))
								End If
							Else
								If InStr(1, "F|G|H|I", strPSDescription) > 0 _
									Or lobjPensionScheme.Description = "(None)" Then
									.Items.Add(New DataItem(lobjPensionScheme.PKLUPensionSchemeType, lobjPensionScheme.Description))
								End If
							End If
						End If
					Next
				Else
					DisplayInformationMessage("Couldn't obtain an NI code letter")
				End If
			End With
		Else
			DisplayInformationMessage("Couldn't obtain a list of Pension Schemes")
		End If

		PopulatePensionScheme = lblnOK

	End Function

	''' <summary>
	''' Populated is cleared while the controls are loaded, then put back to its earlier value
	''' rather than forced to True. The dirty flags are reset last, so values set during loading
	''' don't count as unsaved changes.
	''' </summary>
	Private Sub PopulateCurrentEmployee()
		Dim blnOldPopulateFlag As Boolean
		'Fault 4875
		blnOldPopulateFlag = Populated
		Populated = False

		If mobjEmployee.PKEmployee <> 0 Then

			Dim llngPKEmployee As Integer
			llngPKEmployee = CInt(mobjEmployee.PKEmployee)

			PopulatePayDetails()

		End If

		'FB3152 - calculate holiday pay start and end date
		Call ReturnPayPeriodStartAndEnd(CInt(mObjPay.TaxWM), CInt(mObjPay.FKEmployee), mdtmStartPayPeriod, mdtmEndPayPeriod, 0, Enums.PayPeriodPRPType.PayPeriod)

		Call PopulateEmployeeControls()

		Populated = blnOldPopulateFlag

		DirtyAddition = False
		DirtyDeduction = False
		DirtyPay = False
		DirtyPension = False

	End Sub
	
	Private Function PopulateEmployeeControls()
		Dim dblTotalDeduction, dblTotalAddition As Double
		Dim dblMaxGross As Double


		On Error GoTo PopulateEmployeeControls_ERR

		'Populate Additions listview and Additions addition header
		Call PopulateAdditionListView()
		Call PopulateCurrentAddition()

		'Fault 2551 - PopulateAEOListView
		Call PopulateAEOListView()
		' Populate the fields of this screen
		Call PopulateCurrentAEO()

		'Populate Deductions listview and Deductions header
		Call PopulateDeductionListView()

		Call PopulateAbsenceListView()
		Call PopulateQualifyingDays()

		'FB3041 select the corrent option for basic pay adjustment method
		Me.optBasicAdjustment(mlngBasicPayAdjustment).Checked = True

		'FB3347 moved out of if so recacluates even if unable to get max gross
		dblTotalDeduction = CalculateDeductionTotals(mcolPayDeductions, mcolPayPensionFunds, mObjPay, mcolPayAEOs, dblMaxGross)
		' Totals are worked out before PopulateCurrentDeduction and PopulateCurrentPay run, and
		' they are recalculated even if no max gross could be found.
		Me.txtTotalDeductions.Text = FormatString(CStr(dblTotalDeduction), mstr_CURRENCY_FORMAT)

		'Fault 3026
		dblTotalAddition = CalculateAdditionTotals(mcolPayAdditions)
		' This total is rounded to 2 places with no currency format. For example, 0.125 becomes
		' "0.12", because Math.Round rounds halves to even, and 12.5 shows as "12.5".
		Me.txtTotalPayments.Text = CStr(Round(dblTotalAddition, 2))


		'Set the Max Pay control
		'FB3347 moved into function as it is common to both occurences where this happens
		Call PopulateCurrentDeduction()

		Call PopulateCurrentPay()

		'Populate the Holiday totals
		Call PopulateCurrentHoliday()

		'Populate the pension details
		'FB3070
		Call PopulateCurrentPension()
		Call PopulateCurrentAEPension()


		' True is returned only when every step completes. Errors are raised again, not returned
		' as False.
		PopulateEmployeeControls = True


		Exit Function

PopulateEmployeeControls_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmPayAdditionDeduction.PopulateEmployeeControls"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	

End Class
