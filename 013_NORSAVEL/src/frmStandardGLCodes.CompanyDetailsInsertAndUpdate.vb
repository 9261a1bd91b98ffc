Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmStandardGLCodes
	Inherits System.Windows.Forms.Form

	'UPGRADE_NOTE: DefInt A-Z statement was removed. Variables were explicitly declared as type Short. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD9AB-2D76-4A7D-B8E5-EA1C268CD5EE"'


	''' <summary>
	''' Fills one combo with every general ledger, in collection order. Each item's ID is the
	''' ledger's primary key, so a selection maps back to the key stored in the company record, not
	''' to the displayed text. A ledger with an empty GL code is listed as "(None)" rather than as a
	''' blank line.
	''' </summary>
	Private Function PopulateCurrentStandardGLCodeCombo(ByRef rcboCurrent As System.Windows.Forms.ComboBox) As Boolean

		On Error GoTo ErrLabel

		Dim lobjCurrent As clsGeneralLedger
		Dim litem As DataItem

		' Clearing first means that calling this again for the same combo does not duplicate
		' entries.
		rcboCurrent.Items.Clear()
		For Each lobjCurrent In mcolGeneralLedgers.CollectionObj
			'UPGRADE_WARNING: Object lobjCurrent.PKGeneralLedger may not have an equivalent in '.NET'. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1DBFBA81-E43F-4DE1-A8D6-07B1D9C5E062"'
			'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrent.GLCode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If lobjCurrent.GLCode = "" Then
				' The primary key is kept even for a ledger with no code, so selecting "(None)"
				' still stores a real ledger key.
				litem = New DataItem(lobjCurrent.PKGeneralLedger, "(None)")
			Else
				litem = New DataItem(lobjCurrent.PKGeneralLedger, lobjCurrent.GLCode)
			End If

			rcboCurrent.Items.Add(litem)
		Next lobjCurrent
		lobjCurrent = Nothing

		Exit Function

ErrLabel:
		With Err
			' Only errors whose source is the bare project name are given this method's name.
			' Errors already tagged by a deeper method keep their source, so the innermost
			' location is what reaches the caller. UCase makes the comparison case-insensitive.
			' Raise then passes the error on instead of handling it here.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.PopulateCurrentStandardGLCodeCombo"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Loads the selected company's stored GL mapping into the combos and records the current
	''' user's link to that company. The combos must be filled before this runs. Errors are
	''' re-raised to the caller with this method's name as their source.
	''' </summary>
	Private Function PopulateCurrentCompanyDetails() As Boolean

		On Error GoTo ErrLabel

		Dim lblnOK As Boolean
		Dim lobjCompanyStandardGL As clsCompanyStandardGL
		Dim lobjCurrentStandardGL As clsCompanyStandardGL
		Dim lobjUserCompany As clsUserCompany
		Dim lcolUserCompanys As clsUserCompanys
		Dim litem As DataItem

		Dim llngCompanyID As Integer

		' Nothing changes when no company is selected, and the combos keep their current
		' selections.
		If cboCompany.SelectedIndex >= 0 Then
			' The item's ID is the company key that is used for both the user-company lookup and
			' the GL record lookup below.
			litem = cboCompany.Items(cboCompany.SelectedIndex)
			'UPGRADE_WARNING: Couldn't resolve default property of object litem.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			llngCompanyID = litem.ID

			lcolUserCompanys = New clsUserCompanys
			gobjVELRERIX.TorteTecSelectUserCompanysForCompany(llngCompanyID, lcolUserCompanys)

			' The first link whose user matches the logged-in user becomes the global current user
			' company. If none matches, CurrentUserCompany keeps whatever value it had before.
			For Each lobjUserCompany In lcolUserCompanys.CollectionObj
				If lobjUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
					gobjGlobalData.CurrentUserCompany = lobjUserCompany

					Exit For
				End If
			Next lobjUserCompany

			' A new collection is built on every call, so no records from the previously selected
			' company remain.
			mcolCompanyStandardGLs = New clsCompanyStandardGLs
			' The Boolean result is not checked. Whether a mapping exists is decided by Count
			' alone.
			lblnOK = gobjVELRERIX.TorteTecSelectCompanyStandardGLCodes(llngCompanyID, mcolCompanyStandardGLs)

			'UPGRADE_WARNING: Couldn't resolve default property of object mcolCompanyStandardGLs.Count. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			If mcolCompanyStandardGLs.Count > 0 Then
				' The collection is indexed from 1, and only its first record is shown. Any
				' further records for the company are ignored here.
				lobjCompanyStandardGL = mcolCompanyStandardGLs(1)

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_TaxPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				lobjCurrentStandardGL = lobjCompanyStandardGL
				' A key of zero or below means no GL code is mapped for this item, so the combo
				' falls back to its first entry. The same rule applies to every item below. Each
				' combo must already hold at least one item, because setting SelectedIndex to 0 on
				' an empty ComboBox throws ArgumentOutOfRangeException.
				If lobjCurrentStandardGL.FKBS_TaxPaid <= 0 Then
					cboBS_TaxPaid.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_TaxPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_TaxPaid.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_TaxPaid, lobjCurrentStandardGL.FKBS_TaxPaid)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_NetEmployeeNI. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_NetEmployeeNI <= 0 Then
					cboBS_NetEmployeeNI.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_NetEmployeeNI. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_NetEmployeeNI.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_NetEmployeeNI, lobjCurrentStandardGL.FKBS_NetEmployeeNI)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_NetEmployerNI. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_NetEmployerNI <= 0 Then
					cboBS_NetEmployerNI.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_NetEmployerNI. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_NetEmployerNI.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_NetEmployerNI, lobjCurrentStandardGL.FKBS_NetEmployerNI)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_EmployeePension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_EmployeePension <= 0 Then
					cboBS_EmployeePension.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_EmployeePension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_EmployeePension.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_EmployeePension, lobjCurrentStandardGL.FKBS_EmployeePension)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_EmployerPension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_EmployerPension <= 0 Then
					cboBS_EmployerPension.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_EmployerPension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_EmployerPension.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_EmployerPension, lobjCurrentStandardGL.FKBS_EmployerPension)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_StudentLoan. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_StudentLoan <= 0 Then
					cboBS_StudentLoan.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_StudentLoan. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_StudentLoan.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_StudentLoan, lobjCurrentStandardGL.FKBS_StudentLoan)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_AEODeductions. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_AEODeductions <= 0 Then
					cboBS_AEODeductions.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_AEODeductions. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_AEODeductions.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_AEODeductions, lobjCurrentStandardGL.FKBS_AEODeductions)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_LoanDeductions. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_LoanDeductions <= 0 Then
					cboBS_LoanDeductions.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_LoanDeductions. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_LoanDeductions.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_LoanDeductions, lobjCurrentStandardGL.FKBS_LoanDeductions)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_NetPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_NetPay <= 0 Then
					cboBS_NetPay.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_NetPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_NetPay.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_NetPay, lobjCurrentStandardGL.FKBS_NetPay)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SSPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SSPRecovery <= 0 Then
					cboBS_SSPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SSPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SSPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SSPRecovery, lobjCurrentStandardGL.FKBS_SSPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SMPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SMPRecovery <= 0 Then
					cboBS_SMPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SMPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SMPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SMPRecovery, lobjCurrentStandardGL.FKBS_SMPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SMPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SMPCompensation <= 0 Then
					cboBS_SMPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SMPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SMPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SMPRecovery, lobjCurrentStandardGL.FKBS_SMPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SAPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SAPRecovery <= 0 Then
					cboBS_SAPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SAPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SAPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SAPRecovery, lobjCurrentStandardGL.FKBS_SAPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SAPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SAPCompensation <= 0 Then
					cboBS_SAPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SAPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SAPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SAPCompensation, lobjCurrentStandardGL.FKBS_SAPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SPPRecovery <= 0 Then
					cboBS_SPPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SPPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SPPRecovery, lobjCurrentStandardGL.FKBS_SPPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_SPPCompensation <= 0 Then
					cboBS_SPPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_SPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_SPPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_SPPCompensation, lobjCurrentStandardGL.FKBS_SPPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_ShPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_ShPPRecovery <= 0 Then
					cboBS_ShPPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_ShPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_ShPPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_ShPPRecovery, lobjCurrentStandardGL.FKBS_ShPPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_ShPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKBS_ShPPCompensation <= 0 Then
					cboBS_ShPPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKBS_ShPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboBS_ShPPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboBS_ShPPCompensation, lobjCurrentStandardGL.FKBS_ShPPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_BasicPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_BasicPay <= 0 Then
					cboPL_BasicPay.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_BasicPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_BasicPay.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_BasicPay, lobjCurrentStandardGL.FKPL_BasicPay)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_TotalGrossPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_TotalGrossPay <= 0 Then
					cboPL_TotalGrossPay.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_TotalGrossPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_TotalGrossPay.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_TotalGrossPay, lobjCurrentStandardGL.FKPL_TotalGrossPay)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_EmployerPension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_EmployerPension <= 0 Then
					cboPL_EmployerPension.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_EmployerPension. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_EmployerPension.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_EmployerPension, lobjCurrentStandardGL.FKPL_EmployerPension)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_NetEmployerNI. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_NetEmployerNI <= 0 Then
					cboPL_NetEmployerNI.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_NetEmployerNI. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_NetEmployerNI.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_NetEmployerNI, lobjCurrentStandardGL.FKPL_NetEmployerNI)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_AEOAdminCharges. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_AEOAdminCharges <= 0 Then
					cboPL_AEOAdminCharges.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_AEOAdminCharges. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_AEOAdminCharges.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_AEOAdminCharges, lobjCurrentStandardGL.FKPL_AEOAdminCharges)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SSPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SSPPaid <= 0 Then
					cboPL_SSPPaid.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SSPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SSPPaid.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SSPPaid, lobjCurrentStandardGL.FKPL_SSPPaid)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SMPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SMPPaid <= 0 Then
					cboPL_SMPPaid.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SMPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SMPPaid.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SMPPaid, lobjCurrentStandardGL.FKPL_SMPPaid)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SAPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SAPPaid <= 0 Then
					cboPL_SAPPaid.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SAPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SAPPaid.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SAPPaid, lobjCurrentStandardGL.FKPL_SAPPaid)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SPPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SPPPaid <= 0 Then
					cboPL_SPPPaid.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SPPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SPPPaid.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SPPPaid, lobjCurrentStandardGL.FKPL_SPPPaid)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_ShPPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_ShPPPaid <= 0 Then
					cboPL_ShPPaid.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_ShPPPaid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_ShPPaid.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_ShPPaid, lobjCurrentStandardGL.FKPL_ShPPPaid)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SSPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SSPRecovery <= 0 Then
					cboPL_SSPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SSPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SSPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SSPRecovery, lobjCurrentStandardGL.FKPL_SSPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SMPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SMPRecovery <= 0 Then
					cboPL_SMPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SMPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SMPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SMPRecovery, lobjCurrentStandardGL.FKPL_SMPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SMPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SMPCompensation <= 0 Then
					cboPL_SMPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SMPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SMPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SMPCompensation, lobjCurrentStandardGL.FKPL_SMPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SAPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SAPRecovery <= 0 Then
					cboPL_SAPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SAPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SAPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SAPRecovery, lobjCurrentStandardGL.FKPL_SAPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SAPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SAPCompensation <= 0 Then
					cboPL_SAPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SAPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SAPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SAPCompensation, lobjCurrentStandardGL.FKPL_SAPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SPPRecovery <= 0 Then
					cboPL_SPPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SPPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SPPRecovery, lobjCurrentStandardGL.FKPL_SPPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_SPPCompensation <= 0 Then
					cboPL_SPPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_SPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_SPPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_SPPCompensation, lobjCurrentStandardGL.FKPL_SPPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_ShPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_ShPPRecovery <= 0 Then
					cboPL_ShPPRecovery.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_ShPPRecovery. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_ShPPRecovery.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_ShPPRecovery, lobjCurrentStandardGL.FKPL_ShPPRecovery)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_ShPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPL_ShPPCompensation <= 0 Then
					cboPL_ShPPCompensation.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPL_ShPPCompensation. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPL_ShPPCompensation.SelectedIndex = GetListIndexFromItemDataCbo(cboPL_ShPPCompensation, lobjCurrentStandardGL.FKPL_ShPPCompensation)
				End If

				'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPLSalarayExchange. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If lobjCurrentStandardGL.FKPLSalarayExchange <= 0 Then
					cboPLSalaryExchange.SelectedIndex = 0
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object lobjCurrentStandardGL.FKPLSalarayExchange. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					cboPLSalaryExchange.SelectedIndex = GetListIndexFromItemDataCbo(cboPLSalaryExchange, lobjCurrentStandardGL.FKPLSalarayExchange)
				End If
			Else
				' The company has no stored mapping, so every combo is reset to its first entry.
				' Without this, the selections left from the previously chosen company would stay
				' on screen and could be saved against this one. Keep this list in step with the
				' combos handled above when a payroll item is added.
				cboBS_TaxPaid.SelectedIndex = 0
				cboBS_NetEmployeeNI.SelectedIndex = 0
				cboBS_NetEmployerNI.SelectedIndex = 0
				cboBS_EmployeePension.SelectedIndex = 0
				cboBS_EmployerPension.SelectedIndex = 0
				cboBS_StudentLoan.SelectedIndex = 0
				cboBS_NetPay.SelectedIndex = 0

				cboBS_SSPRecovery.SelectedIndex = 0
				cboBS_SMPRecovery.SelectedIndex = 0
				cboBS_SMPCompensation.SelectedIndex = 0
				cboBS_SAPRecovery.SelectedIndex = 0
				cboBS_SAPCompensation.SelectedIndex = 0
				cboBS_SPPRecovery.SelectedIndex = 0
				cboBS_SPPCompensation.SelectedIndex = 0
				cboBS_ShPPRecovery.SelectedIndex = 0
				cboBS_ShPPCompensation.SelectedIndex = 0

				cboBS_AEODeductions.SelectedIndex = 0
				cboBS_LoanDeductions.SelectedIndex = 0


				cboPL_BasicPay.SelectedIndex = 0
				cboPL_TotalGrossPay.SelectedIndex = 0
				cboPL_EmployerPension.SelectedIndex = 0
				cboPL_NetEmployerNI.SelectedIndex = 0
				cboPL_AEOAdminCharges.SelectedIndex = 0

				cboPL_SSPPaid.SelectedIndex = 0
				cboPL_SMPPaid.SelectedIndex = 0
				cboPL_SAPPaid.SelectedIndex = 0
				cboPL_SPPPaid.SelectedIndex = 0
				cboPL_ShPPaid.SelectedIndex = 0

				cboPL_SSPRecovery.SelectedIndex = 0
				cboPL_SMPRecovery.SelectedIndex = 0
				cboPL_SMPCompensation.SelectedIndex = 0
				cboPL_SAPRecovery.SelectedIndex = 0
				cboPL_SAPCompensation.SelectedIndex = 0
				cboPL_SPPRecovery.SelectedIndex = 0
				cboPL_SPPCompensation.SelectedIndex = 0
				cboPL_ShPPRecovery.SelectedIndex = 0
				cboPL_ShPPCompensation.SelectedIndex = 0
				cboPLSalaryExchange.SelectedIndex = 0
			End If
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.PopulateCurrentCompanyDetails"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function


	''' <summary>
	''' Carries out one modification action for this form. ADD_REC does nothing here, and only
	''' SAVE_REC and CLOSE_FRM have an effect.
	''' </summary>
	Private Sub ModificationActions(ByVal vlngAction As qgModificationActionEnum)

		On Error GoTo ErrLabel

		Select Case vlngAction
			Case qgModificationActionEnum.ADD_REC

			Case qgModificationActionEnum.SAVE_REC
				' Dirty is cleared only when the save succeeds, so a failed save leaves the form
				' marked as having unsaved changes.
				If ModificationSave() = True Then
					Dirty = False
				End If
			Case qgModificationActionEnum.CLOSE_FRM
				Me.Close()
		End Select

		Exit Sub

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.ModificationActions"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Sub



	''' <summary>
	''' No return type is declared, so with Option Strict Off this returns an Object holding the
	''' Boolean, and callers compare it with True. It has no error handler, so errors from
	''' InsertData or UpdateData reach the caller unchanged. In any mode other than ADD_MODE or
	''' EDIT_MODE, nothing is saved and True is returned.
	''' </summary>
	Function ModificationSave()

		Dim blnOK As Boolean

		blnOK = True

		Select Case ModificationMode
			Case qgModificationModeEnum.ADD_MODE
				blnOK = InsertData()
				If blnOK = True Then
					' Reloading after a successful save shows the values as now stored rather than
					' as selected.
					PopulateCurrentCompanyDetails()
				Else
					blnOK = False
				End If
			Case qgModificationModeEnum.EDIT_MODE
				blnOK = UpdateData()
				If blnOK = True Then
					PopulateCurrentCompanyDetails()
				Else
					blnOK = False
				End If
		End Select

		ModificationSave = blnOK

	End Function

	''' <summary>
	''' Inserts the company's mapping inside a transaction. The transaction is committed when the
	''' insert succeeds and rolled back otherwise. On any failure, False is returned and the message
	''' for the last failing step is shown.
	''' </summary>
	Private Function InsertData() As Boolean

		Dim lblnOK, lblnDataOK As Boolean
		Dim lstrMessage As String

		On Error GoTo ErrLabel

		lblnOK = True
		lstrMessage = ""


		'Open a database transaction
		lblnOK = gobjVELRERIX.TorteTecBeginTransaction()

		If lblnOK = True Then
			lblnDataOK = InsertCompanyStandardGLs()

			If lblnDataOK = True Then

				lblnOK = True
			Else
				lblnOK = False
				' This message is shown only if the rollback below succeeds; a failed rollback
				' replaces it.
				lstrMessage = "Company Standard GL Codes could not be inserted"

			End If

			If lblnOK = True Then


				If gobjVELRERIX.TorteTecCommitTransaction() = False Then
					lstrMessage = "Failed to commit transaction"
					lblnOK = False
				End If
			Else
				' Rolling back keeps a failed insert from leaving partial rows in the database.
				If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
					lstrMessage = "Failed to rollback the transaction"
					lblnOK = False
				End If
			End If
		Else
			' lblnOK is already False here from TorteTecBeginTransaction, so the message below is
			' shown and no insert is attempted.
			lstrMessage = "Failed to open transaction"

		End If

		If lblnOK = False Then
			Call DisplayInformationMessage(lstrMessage)
		End If

		InsertData = lblnOK

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.InsertData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Builds a new record from the combos and inserts it. If copying from the controls fails,
	''' nothing is inserted and the function returns its default value, False.
	''' </summary>
	Private Function InsertCompanyStandardGLs() As Boolean

		On Error GoTo ErrLabel

		Dim lblnOK As Boolean
		Dim lobjCompanyStandardGL As clsCompanyStandardGL
		Dim llngJunk As Long

		Dim lblnValid As Boolean


		lobjCompanyStandardGL = New clsCompanyStandardGL

		lblnOK = CopyControlsToCompanyStandardGLObject(lobjCompanyStandardGL)
		If lblnOK = True Then
			' llngJunk is passed to the insert call, but its value afterwards is not read here.
			llngJunk = -1

			InsertCompanyStandardGLs = gobjVELRERIX.TorteTecInsertEntity("companystandardgl", lobjCompanyStandardGL, llngJunk)
			lblnValid = True
		Else
			lblnValid = False

		End If

NormalExit:
		'UPGRADE_NOTE: Object lobjCompanyStandardGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobjCompanyStandardGL = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.InsertCompanyStandardGLs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function


	''' <summary>
	''' The update counterpart of InsertData, with the same commit-or-rollback rule and messages. It
	''' also requests a record lock on the selected company before the transaction ends.
	''' </summary>
	Private Function UpdateData() As Boolean

		Dim lblnOK, lblnDataOK As Boolean
		Dim dtmLockTime As Date
		Dim lstrMessage As String = ""
		Dim lstrUser As String
		Dim llngCompanyId As Integer

		Dim litem As DataItem

		On Error GoTo ErrLabel

		lblnOK = True

		'Open a database transaction
		lblnOK = gobjVELRERIX.TorteTecBeginTransaction()

		If lblnOK = True Then

			' Runs only once the transaction is open, so a failed update can still be rolled back
			' below.
			lblnDataOK = UpdateCompanyStandardGLs()
			If lblnDataOK = True Then

				lblnOK = True
			Else
				lblnOK = False
				lstrMessage = "Company Standard GL Code details could not be updated"

			End If

			lstrUser = gobjGlobalData.CurrentUser.UserName
			' With no company selected, the lock below is requested for company ID 0.
			If cboCompany.SelectedIndex >= 0 Then
				litem = cboCompany.Items(cboCompany.SelectedIndex)
				'UPGRADE_WARNING: Couldn't resolve default property of object litem.ID. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				llngCompanyId = litem.ID
			Else
				llngCompanyId = 0
			End If

			' The lock is requested after the update and inside the still-open transaction, and it
			' runs whether or not the update succeeded. A refused lock only shows a warning and
			' does not change lblnOK, so the commit or rollback below still goes ahead.
			If LockUnlockCompany(llngCompanyId, clsQTACBL.TorteTecRecLockEnum.RECORD_LOCK, lstrUser, dtmLockTime) = True Then

			Else
				' The message is built from lstrUser and dtmLockTime as they stand after
				' LockUnlockCompany returns.
				Call DisplayWarningMessage("Company record was locked by " & lstrUser & " at " & dtmLockTime & ".")
			End If

			'Commit the transaction
			If lblnOK = True Then


				' A failed commit turns a successful update into a failure that is reported to the
				' user.
				If gobjVELRERIX.TorteTecCommitTransaction() = False Then
					lstrMessage = "Failed to commit transaction"
					lblnOK = False
				End If

			Else
				' A failed rollback replaces the update message, so only the rollback failure is
				' shown.
				If gobjVELRERIX.TorteTecRollbackTransaction() = False Then
					lstrMessage = "Failed to rollback the transaction"
					lblnOK = False
				End If
			End If

		Else
			lstrMessage = "Failed to open transaction"


		End If

		If lblnOK = False Then
			Call DisplayInformationMessage(lstrMessage)
		End If

		UpdateData = lblnOK

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.UpdateData"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function


	''' <summary>
	''' The record is built fresh from the combos. The record loaded into mcolCompanyStandardGLs is
	''' not passed to the update; the row that is updated is whichever row the object built from the
	''' controls identifies.
	''' </summary>
	Private Function UpdateCompanyStandardGLs() As Boolean

		On Error GoTo ErrLabel

		Dim lblnOK As Boolean

		Dim lobjCompanyStandardGL As clsCompanyStandardGL



		lobjCompanyStandardGL = New clsCompanyStandardGL

		lblnOK = CopyControlsToCompanyStandardGLObject(lobjCompanyStandardGL)
		If lblnOK = True Then



			UpdateCompanyStandardGLs = gobjVELRERIX.TorteTecUpdateEntity("CompanyStandardGL", lobjCompanyStandardGL)

		Else

			' When copying from the controls fails, no update is attempted and the caller rolls
			' back.
			UpdateCompanyStandardGLs = False
		End If

NormalExit:
		'UPGRADE_NOTE: Object lobjCompanyStandardGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		lobjCompanyStandardGL = Nothing

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmStandardGLCodes.UpdateCompanyStandardGLs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function


End Class
