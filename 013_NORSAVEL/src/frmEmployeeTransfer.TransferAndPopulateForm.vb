' Moves the selected employees from the current company into another company, either one picked in
' cboCompanys or a new company named by the combo's text. Load calls Initialise, which finds the
' source company key from frmMain or the current company and then calls PopulateForm to fill the
' date, the company combo, the employee list and the default start periods. The change handlers
' keep the select-all box and EnableControls in step with the user's choices. cmdTransfer_Click
' validates the choices and calls Transfer, which checks the licence, asks for confirmation,
' resolves the target company, copies company-level records and then copies each selected
' employee's records. mlngPKCompany, mobjCompany, mrstCompanys and mcolEmployeesForCompanys are
' set in Initialise before the population routines read them.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
	Inherits System.Windows.Forms.Form

	Private Sub cboCompanys_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompanys.TextChanged
		'UPGRADE_WARNING: Event cboCompanys.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
		EnableControls()
	End Sub


	''' <summary>
	''' Typing in the combo and picking an item both call EnableControls, so control states follow
	''' either way of choosing a target.
	''' </summary>
	Private Sub cboCompanys_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompanys.SelectedIndexChanged

		EnableControls()

	End Sub

	Private Sub chkSelectAll_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSelectAll.MouseUp
		' Integer division turns the .NET flag values into small codes, e.g. MouseButtons.Left
		' (&H100000) gives 1 and Right (&H200000) gives 2. Shift, Control and Alt (&H10000,
		' &H20000, &H40000) give 1, 2 and 4, which add together when combined.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = PixelsToTwipsXNET(eventArgs.X)
		Dim Y As Single = PixelsToTwipsYNET(eventArgs.Y)

		Dim lngCount As Integer


		' Applies the checkbox's current state to every list item. Each SetSelected raises
		' lstEmployees_SelectedIndexChanged, so the checkbox can flip to Unchecked partway through
		' a select-all. The final item selected makes all items selected and sets it back to
		' Checked.
		If chkSelectAll.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			For lngCount = 0 To lstEmployees.Items.Count - 1
				lstEmployees.SetSelected(lngCount, False)
			Next lngCount
		Else
			For lngCount = 0 To lstEmployees.Items.Count - 1
				lstEmployees.SetSelected(lngCount, True)
			Next lngCount
		End If


	End Sub

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

	Private Sub cmdTransfer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTransfer.Click
		Const mstrPROCEDURE_NAME As String = "cmdTransfer_Click"
		'PURPOSE  : Perform the transfer

		On Error GoTo PROC_ERR

		' Checks run in order: no chosen company stops before the employee check, and Transfer
		' runs only when both pass. The form closes only if Transfer returns True, so a cancelled
		' confirmation or a failed transfer leaves it open.
		If cboCompanys.SelectedIndex = -1 Then

			DisplayValidationMessage("You must select a company to transfer to.")

		ElseIf lstEmployees.SelectedItems.Count = 0 Then

			DisplayValidationMessage("You must select an Employee to transfer.")

		ElseIf Transfer() Then
			Me.Close()

		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		' Only errors whose source is NORSAVEL, in any case, are relabelled. Errors from other
		' sources keep their own source.
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.cmdTransfer_Click"

		DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Returns True only when the confirmation is accepted and the employee loop runs to the end.
	''' An error jumps to PROC_ERR before Transfer is assigned, so the function then returns the
	''' Boolean default, False.
	''' </summary>
	Private Function Transfer() As Boolean
		'PURPOSE  : Perform the transfer
		'RETURNS  : True if successful

		Const mstrPROCEDURE_NAME As String = "Transfer"

		Dim strMessage As String

		Dim blnOK As Boolean
		Dim lngCount As Integer
		Dim lngCopiedCompanyID As Integer
		Dim lngEmployeeCount As Integer
		Dim objAEHistory As BRASAVEL.clsAutoEnrolHistory
		Dim lngEmployeeID As Integer
		Dim lngNewEmployeeID As Integer
		Dim dtmWEF As Date
		Dim objItem As DataItem
		Dim blnTransferFlag As Boolean

		' The history object is created before the error handler is armed, so a failure here is
		' not caught in this routine.
		objAEHistory = New BRASAVEL.clsAutoEnrolHistory

		On Error GoTo PROC_ERR

		' The transfer may go ahead if the registration value matches one of the fixed list, if
		' demo mode is on, or if the existing employee count plus the selection fits the licence.
		' For example, 48 existing + 3 selected against a maximum of 50 gives 51 and is refused.
		' VB's Or evaluates every operand, so the count query and every CInt always run. A
		' non-numeric registration value makes CInt fail into PROC_ERR.
		If (CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8599 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7599 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7599 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8699 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7699 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7699 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8999 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7999 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7999 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 8694 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7604 Or CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = 7606) Or gobjGlobalData.DemoMode Or (gobjVELRERIX.TorteTecSelectEntityCount("Employee", True) + lstEmployees.SelectedItems.Count <= gobjGlobalData.MaxEmployees) Then

			' A selected combo item means an existing company. Otherwise the combo text is treated
			' as the name of a company to create, and the confirmation wording changes to match.
			If cboCompanys.SelectedIndex > -1 Then
				strMessage = "Are you sure that you wish to transfer "

				' Singular wording for exactly one employee, otherwise the count, e.g. "these 3
				' employees".
				If lstEmployees.SelectedItems.Count = 1 Then
					strMessage = strMessage & "this 1 employee "
				Else
					strMessage = strMessage & "these " & lstEmployees.SelectedItems.Count & " employees "
				End If

				strMessage = strMessage & "from " & gobjGlobalData.CurrentCompany.CompanyName
				strMessage = strMessage & " to " & cboCompanys.Text
			Else
				strMessage = "Are you sure that you wish to create the new company called "
				strMessage = strMessage & cboCompanys.Text & "?" & vbNewLine

				If lstEmployees.SelectedItems.Count = 1 Then
					strMessage = strMessage & "This 1 employee "
				Else
					strMessage = strMessage & "These " & lstEmployees.SelectedItems.Count & " employees "
				End If

				strMessage = strMessage & "will then be transfered from " & gobjGlobalData.CurrentCompany.CompanyName
				strMessage = strMessage & " to " & cboCompanys.Text
			End If

			If MsgBox(strMessage, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
				' The bar works in units of 4 per employee. The first quarter covers resolving the
				' company, the second the company-level copies, and each employee adds 2. For 3
				' employees the maximum is 12, and the bar reads 3, then 6, then 8, 10 and 12.
				ProgressBar1.Maximum = lstEmployees.SelectedItems.Count * 4

				' lngCopiedCompanyID is the target key for everything that follows. It comes from
				' CopyCompany for a new company or from the chosen DataItem's ID for an existing
				' one.
				If cboCompanys.SelectedIndex < 0 Then
					'Create the new company
					blnOK = CopyCompany(lngCopiedCompanyID)
				Else
					'Transferring to an existing company
					objItem = cboCompanys.Items(cboCompanys.SelectedIndex)
					lngCopiedCompanyID = objItem.ID
					blnOK = True
				End If

				ProgressBar1.Value = ProgressBar1.Maximum / 4

				' Re-mapping the recently created AE Groups, Pensions
				SelectSourceLUPaymentMethodRecords()
				' These lookups take the source company and lngCopiedCompanyID, so they must run
				' after the target company is known and before the copies below use it.
				SelectSourceAEGroupRecords(gobjGlobalData.CurrentCompany.PKCompany)
				SelectSourcePaymentSource(gobjGlobalData.CurrentCompany.PKCompany)
				SelectTargetAEGroupRecords(lngCopiedCompanyID)
				SelectTargetPaymentSource(lngCopiedCompanyID)

				blnOK = CopyCompanyAdditions(gobjGlobalData.CurrentCompany.PKCompany, lngCopiedCompanyID)
				' The pension copy also receives the leavers choice, so its result can differ
				' between leaver and year-to-date transfers.
				blnOK = CopyCompanyPensions(gobjGlobalData.CurrentCompany.PKCompany, lngCopiedCompanyID, radLeavers.Checked)
				blnOK = CopyCompanyDivisions(gobjGlobalData.CurrentCompany.PKCompany, lngCopiedCompanyID)
				blnOK = CopyCompanyDepartments(gobjGlobalData.CurrentCompany.PKCompany, lngCopiedCompanyID)
				blnOK = CopyCompanyLocations(gobjGlobalData.CurrentCompany.PKCompany, lngCopiedCompanyID)

				ProgressBar1.Value = ProgressBar1.Maximum / 2
				lngEmployeeCount = 0

				' Walks every list index rather than SelectedItems so that lngCount can be
				' compared with Items.Count afterwards; unselected rows are skipped.
				For lngCount = 0 To lstEmployees.Items.Count - 1
					If lstEmployees.GetSelected(lngCount) = True Then
						'Set the progress bar.
						lngEmployeeCount = lngEmployeeCount + 1

						objItem = lstEmployees.Items(lngCount)
						lngEmployeeID = objItem.ID

						'Transferring an employee
						If radLeavers.Checked And Not mecTransferDate.Text = DateEmpty() Then
							dtmWEF = CDate(mecTransferDate.Text)

						Else
							dtmWEF = #1/1/1800#

						End If

						' lngNewEmployeeID, passed here with the old ID and target company, is the
						' destination key for every per-employee copy below. Only a False from
						' this call ends the loop early; the later calls' results do not stop it.
						blnOK = TransferEmployee(lngEmployeeID, lngNewEmployeeID, lngCopiedCompanyID, dtmWEF, blnTransferFlag)
						If Not blnOK Then Exit For
						objItem = lstEmployees.Items(lngCount)

						blnOK = TransferEmployeeAdditionsDeductions(objItem.ID, lngNewEmployeeID)

						blnOK = TransferEmployeePensionFunds(objItem.ID, lngNewEmployeeID, chkTUPETransfer.Checked, radLeavers.Checked, chkTransferAEPension.Checked, lngCopiedCompanyID)
						blnOK = TransferEmployeeAEOs(objItem.ID, lngNewEmployeeID)

						' SAP, SPP and SMP records move only for a TUPE transfer, and each of
						' those calls gets the blnTransferFlag also given to TransferEmployee.
						If chkTUPETransfer.Checked Then
							'Transfer SAPs of the employee to the new company
							blnOK = TransferEmployeeSAPs(objItem.ID, lngNewEmployeeID, blnTransferFlag)

							'Transfer SPPs of the employee to the new company
							blnOK = TransferEmployeeSPPs(objItem.ID, lngNewEmployeeID, blnTransferFlag)

							'Transfer SMPs of the employee to the new company
							blnOK = TransferEmployeeSMPs(objItem.ID, lngNewEmployeeID, blnTransferFlag)
						End If

						blnOK = TransferEmployeeLastYearPay(objItem.ID, lngNewEmployeeID)
						blnOK = TransferEmployeePayHistory(objItem.ID, lngNewEmployeeID)
						blnOK = TransferPreviousEmployment(objItem.ID, lngNewEmployeeID)

						' Auto enrolment history records
						blnOK = objAEHistory.TransferAutoEnrolHistoryByFKEmployee(objItem.ID, lngNewEmployeeID)

						' Payment processing runs only for year-to-date transfers, not for
						' leavers.
						If radLeavers.Checked = False Then

							ProcessEmployeePayments(lngEmployeeID, lngNewEmployeeID)

						End If

						ProgressBar1.Value = ProgressBar1.Maximum / 2 + lngEmployeeCount * 2
					End If
				Next lngCount

				' A completed For loop leaves lngCount equal to Items.Count, whereas Exit For
				' leaves it at the failing index. With 5 items, finishing gives 5 = 5 (True),
				' while a failure at index 2 gives 2 ≠ 5 (False). The bar is still set to full
				' either way.
				blnOK = (lngCount = lstEmployees.Items.Count)

				ProgressBar1.Value = ProgressBar1.Maximum
			Else
				blnOK = False
			End If
		Else
			' When the licence check fails, a single selection is reported as the limit already
			' being reached, and several as exceeding it.
			If lstEmployees.SelectedItems.Count = 1 Then
				strMessage = "The maximum number of employees has been reached for the current license."
			Else
				strMessage = "Transferring these " & CStr(lstEmployees.SelectedItems.Count)
				strMessage = strMessage & " employees will exceed the maximum " & vbNewLine
				strMessage = strMessage & " number of employees for the current licence"
			End If
			DisplayInformationMessage(strMessage)
		End If
		Transfer = blnOK


PROC_EXIT:
		Exit Function

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.Transfer"

		DisplayErrorMessage(Err)

	End Function

	Private Sub frmEmployeeTransfer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		' F1 opens help for this form; other keys pass through unchanged.
		If e.KeyCode = Keys.F1 Then
			ShowHelp(Me)
		End If

	End Sub

	Private Sub frmEmployeeTransfer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

	End Sub

	Private Sub frmEmployeeTransfer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Const mstrPROCEDURE_NAME As String = "Form_Load"

		On Error GoTo PROC_ERR

		Initialise()

PROC_EXIT:
		Exit Sub

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.Form_Load"

		DisplayErrorMessage(Err)

	End Sub

	''' <summary>
	''' Returns early, with inputs disabled and Populated left False, when frmMain's company combo
	''' is empty and client-code mode is off. An error also skips setting Populated to True.
	''' </summary>
	Private Function Initialise() As Boolean

		Const mstrPROCEDURE_NAME As String = "Initialise"

		Dim lngCount As Integer
		Dim objCompany As clsCompany
		Dim objCompanys As clsCompanys
		Dim objDataItem As DataItem
		Dim objFrmMain As NORSAVEL.frmMain

		On Error GoTo PROC_ERR
		mrstCompanys = New ADODB.Recordset

		objFrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)

		DisplayFormIcon(Me)

		Populated = False

		' With nothing to transfer, every input and the transfer button are disabled so no handler
		' can start a transfer.
		If (objFrmMain.cboCompany.Items.Count = 0 And gobjGlobalData.CompanyClientCode = False) Then
			DisplayWarningMessage("There are no companies to transfer.")
			cmdTransfer.Enabled = False
			mecTransferDate.Enabled = False
			radLeavers.Enabled = False
			radYearToDate.Enabled = False
			cboCompanys.Enabled = False
			lstEmployees.Enabled = False
			chkSelectAll.Enabled = False
			txtWeeklyStart.Enabled = False
			txt2WeeklyStart.Enabled = False
			txt4WeeklyStart.Enabled = False
			txtMonthlyStart.Enabled = False
			Exit Function
		End If


		' In client-code mode the source is the current company. Otherwise it is the item selected
		' in frmMain's combo, which assumes that combo has a selection.
		If gobjGlobalData.CompanyClientCode = True Then
			mlngPKCompany = gobjGlobalData.CurrentCompany.PKCompany
		Else
			objDataItem = objFrmMain.cboCompany.Items(objFrmMain.cboCompany.SelectedIndex)
			mlngPKCompany = objDataItem.ID
		End If


		objCompanys = New clsCompanys

		' mobjCompany is taken from the first entry (index 1) of the returned collection.
		' SetDefaultStartWeeksMonths later reads its PKCompany.
		If gobjVELRERIX.TorteTecSelectEntity("Company", mlngPKCompany, objCompanys) Then
			mobjCompany = CType(objCompanys(1), clsCompany)
		End If

		'Populate the listbox
		mcolEmployeesForCompanys = New clsEmployeesForCompanys

		' mcolEmployeesForCompanys and mlngPKCompany must be set before this call, because
		' PopulateEmployeeListBox clears and fills that collection for that key.
		PopulateForm()
		Populated = True


PROC_EXIT:
		objFrmMain = Nothing
		Exit Function

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.Initialise"

		DisplayErrorMessage(Err)

	End Function

	Private Function PopulateForm() As Boolean

		Const mstrPROCEDURE_NAME As String = "PopulateForm"

		On Error GoTo PROC_ERR


		' Clearing the mask before the text lets the field empty completely before the date mask
		' is reapplied.
		mecTransferDate.Mask = ""
		mecTransferDate.Text = ""
		mecTransferDate.Mask = DateMask()

		' This radio must be set before PopulateEmployeeListBox, which reads it to decide whether
		' to fetch year-to-date data.
		radYearToDate.Checked = True

		Call PopulateCompanyComboFasterEmpTransfer(cboCompanys, mrstCompanys)
		Call PopulateEmployeeListBox()
		Call SetDefaultStartWeeksMonths()

		Call EnableControls()


PROC_EXIT:
		Exit Function

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.Initialise"

		DisplayErrorMessage(Err)

	End Function

	''' <summary>
	''' Fills the combo with every company the user can view except the current one, storing each
	''' company key as the DataItem ID. Errors are re-raised so the caller's handler reports them.
	''' </summary>
	Public Function PopulateCompanyComboFasterEmpTransfer(ByRef rcboCompany As System.Windows.Forms.ComboBox, ByRef rrstCompanys As ADODB.Recordset) As Boolean

		Dim strFullCompArray() As String
		Dim strComboCN As String
		Dim strCN As String
		Dim strClientNumber As String

		Const mstrPROCEDURE_NAME As String = "PopulateCompanyComboFaster"

		On Error GoTo PROC_ERR

		Dim blnOK As Boolean
		Dim objCompanys As clsCompanys
		Dim objCursor As System.Windows.Forms.Cursor
		Dim lngCurrentCompany As Integer
		Dim objFrmMain As NORSAVEL.frmMain
		strClientNumber = ""
		strCN = ""
		strComboCN = ""
		objFrmMain = CType(System.Windows.Forms.Application.OpenForms.Item("frmMain"), frmMain)
		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		objCompanys = New clsCompanys

		rrstCompanys = New ADODB.Recordset
		blnOK = ReturnCompaniesUserCanViewFaster(rrstCompanys, False)
		With rcboCompany

			.Items.Clear()

			' BOF and EOF both True means an empty recordset, so the loop is skipped and the combo
			' stays empty.
			If Not (rrstCompanys.BOF And rrstCompanys.EOF) Then
				rrstCompanys.MoveFirst()
				While Not rrstCompanys.EOF

					lngCurrentCompany = rrstCompanys.Fields("lngPKCompany").Value

					'Add all companies accept the current one to the company combo
					If rrstCompanys.Fields("lngPKCompany").Value <> gobjGlobalData.CurrentCompany.PKCompany Then
						strCN = rrstCompanys.Fields("strCompanyName").Value
						strClientNumber = rrstCompanys.Fields("strClientNumber").Value
						' The client number comes first when either setting asks for it, otherwise
						' last. Trim drops the joining space when one part is empty, e.g. client
						' "C01" and name "Acme" give "C01 Acme", or just "Acme" if the client
						' number is blank.
						If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
							strComboCN = strClientNumber & " " & strCN
							.Items.Add(New DataItem(CStr(lngCurrentCompany), strComboCN.Trim))
						Else
							If gobjGlobalData.CurrentConfiguration.CompRefInCompCbo Then
								strComboCN = strClientNumber & " " & strCN
								.Items.Add(New DataItem(CStr(lngCurrentCompany), strComboCN.Trim))
							Else
								strComboCN = strCN & " " & strClientNumber
								.Items.Add(New DataItem(CStr(lngCurrentCompany), strComboCN.Trim))
							End If
						End If


					End If

					rrstCompanys.MoveNext()
				End While
			End If

			If .Items.Count > 0 Then
				If .SelectedIndex = -1 Then .SelectedIndex = 0
				' OLE colours are BGR, so &HFF is red. It marks a company whose pay periods are
				' not accepted while the user is in QPay mode; a parallel run gets &H80C0FF
				' instead, and otherwise the normal window colour is used.
				If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode = True Then
					rcboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
				Else
					If gobjGlobalData.CurrentCompany.ParallelRun Then
						rcboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
					Else
						rcboCompany.BackColor = System.Drawing.SystemColors.Window
					End If
				End If

			End If

			' The text is cleared after the first item has been chosen, so the combo opens showing
			' no company name.
			rcboCompany.Text = ""

		End With
PROC_EXIT:

		System.Windows.Forms.Cursor.Current = objCursor
		objFrmMain = Nothing
		Exit Function

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.PopulateCompanyComboFaster"

		Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Each start value is the period after the last closed one, capped at the top value. Weekly 10
	''' gives 11 and 53 stays 53; fortnightly adds 2 (20 gives 22); four-weekly adds 4 (48 gives
	''' 52); monthly adds 1 (0 gives 1). If the query leaves a value unset it stays 0, giving 1, 2,
	''' 4 and 1.
	''' </summary>
	Private Function SetDefaultStartWeeksMonths() As Boolean
		Const mstrPROCEDURE_NAME As String = "SetDefaultStartWeeksMonths"

		Dim blnOK As Boolean
		Dim intLastClosedWeek As Integer
		Dim intLastClosedTaxMonth As Integer
		Dim intLastClosedFortnight As Integer
		Dim intLastClosedFourweek As Integer

		On Error GoTo PROC_ERR


		blnOK = gobjVELRERIX.TorteTecSelectLatestClosedTaxPeriodForAllPayFreqs(mobjCompany.PKCompany, intLastClosedWeek, intLastClosedFortnight, intLastClosedFourweek, intLastClosedTaxMonth)


		If intLastClosedWeek < 53 Then
			txtWeeklyStart.Text = CType(intLastClosedWeek + 1, String)
		Else
			txtWeeklyStart.Text = "53"
		End If

		If intLastClosedFortnight < 54 Then
			txt2WeeklyStart.Text = CType(intLastClosedFortnight + 2, String)
		Else
			txt2WeeklyStart.Text = "54"
		End If

		If intLastClosedFourweek < 56 Then
			txt4WeeklyStart.Text = CType(intLastClosedFourweek + 4, String)
		Else
			txt4WeeklyStart.Text = "56"
		End If


		If intLastClosedTaxMonth < 12 Then
			txtMonthlyStart.Text = CType(intLastClosedTaxMonth + 1, String)
		Else
			txtMonthlyStart.Text = "12"
		End If

PROC_EXIT:
		Exit Function

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.SetDefaultStartWeeksMonths"

		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Function

	''' <summary>
	''' Reloads the employee list for mlngPKCompany, sorted by employee key, and keeps the
	''' select-all choice across reloads.
	''' </summary>
	Private Sub PopulateEmployeeListBox()

		Const mstrPROCEDURE_NAME As String = "PopulateEmployeeListBox"

		Dim blnOK As Boolean
		Dim objEmployees As clsEmployees
		Dim objEmployee As clsEmployee
		Dim objEmployeeForCompany As clsEmployeesForCompany
		Dim lngEmployeeID As Integer
		Dim objCursor As System.Windows.Forms.Cursor
		Dim blnYTD As Boolean
		Dim lngCount As Integer

		On Error GoTo PROC_ERR

		objCursor = System.Windows.Forms.Cursor.Current
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		mcolEmployeesForCompanys.Clear()

		If radYearToDate.Checked Then
			blnYTD = True
		Else
			blnYTD = False
		End If

		blnOK = gobjVELRERIX.TorteTecSelectEmployeesForCompany(mlngPKCompany, gobjGlobalData.CurrentUser.QPayMode, mcolEmployeesForCompanys, 0, clsQTACBL.TorteTecSortEmployeeField.sfPKEmployee, blnYTD)


		If blnOK Then
			With lstEmployees
				.Items.Clear()

				For Each objEmployeeForCompany In mcolEmployeesForCompanys.CollectionObj
					' Employees whose LastPayStatus is 2 are left out of the list, though they
					' remain in mcolEmployeesForCompanys.
					If objEmployeeForCompany.LastPayStatus <> 2 Then
						' Shows "Surname, Forenames", or just the surname when there are no
						' forenames, so no trailing comma appears.
						If objEmployeeForCompany.Forenames <> "" Then
							.Items.Add(New DataItem(CStr(objEmployeeForCompany.PKEmployee), objEmployeeForCompany.Surname & ", " & objEmployeeForCompany.Forenames))
						Else
							.Items.Add(New DataItem(CStr(objEmployeeForCompany.PKEmployee), objEmployeeForCompany.Surname))
						End If
					End If
				Next

				If .Items.Count > 0 Then
					.SelectedIndex = 0

					' mobjEmployee is loaded from the first record of the fetched collection.
					lngEmployeeID = mcolEmployeesForCompanys(1).PKEmployee
					objEmployees = New clsEmployees

					blnOK = gobjVELRERIX.TorteTecSelectEntity("Employee", lngEmployeeID, objEmployees)
					mobjEmployee = CType(objEmployees(1), clsEmployee)
				End If
			End With

		End If


		' Reapplies the checkbox state after the reload. As with chkSelectAll_MouseUp, each
		' SetSelected raises the list's change handler.
		If chkSelectAll.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			For lngCount = 0 To lstEmployees.Items.Count - 1
				lstEmployees.SetSelected(lngCount, False)
			Next lngCount
		Else
			For lngCount = 0 To lstEmployees.Items.Count - 1
				lstEmployees.SetSelected(lngCount, True)
			Next lngCount
		End If

PROC_EXIT:
		objEmployeeForCompany = Nothing
		objEmployee = Nothing
		objEmployees = Nothing
		System.Windows.Forms.Cursor.Current = objCursor
		Exit Sub

PROC_ERR:
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmCompany.PopulateEmployeeListBox"

		Err.Raise(Err.Number, Err.Source, Err.Description)
	End Sub

	Private Sub lstEmployees_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstEmployees.SelectedIndexChanged

		' Keeps the checkbox matching the list: checked only when every item is selected. An empty
		' list gives 0 = 0 and so also counts as checked.
		If lstEmployees.SelectedItems.Count = lstEmployees.Items.Count Then
			chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			chkSelectAll.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

		EnableControls()

	End Sub

	Private Sub mecTransferDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mecTransferDate.GotFocus
		SelectMaskedEditText(Me.mecTransferDate, 0)
	End Sub

	Private Sub mecTransferDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTransferDate.TextChanged
		EnableControls()
	End Sub
	Private Sub mecTransferDate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mecTransferDate.Enter
		SelectMaskedEditText(Me.mecTransferDate, 0)

	End Sub

	''' <summary>
	''' Setting Cancel when ValidateControl fails keeps focus in the date field until it holds a
	''' valid value.
	''' </summary>
	Private Sub mecTransferDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles mecTransferDate.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Cancel = Not ValidateControl("mecTransferDate")
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub txt2WeeklyStart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt2WeeklyStart.Enter
		SelectText(Me.txt2WeeklyStart, 0)

	End Sub

	Private Sub txt2WeeklyStart_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt2WeeklyStart.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' ValidDigit returns 0 for a rejected key. Marking the event handled then stops the
		' character from reaching the box.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)

		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' A failed ValidateControl cancels leaving the field, as for the date.
	''' </summary>
	Private Sub txt2WeeklyStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt2WeeklyStart.Validating

		Dim Cancel As Boolean = eventArgs.Cancel
		Cancel = Not ValidateControl("txt2WeeklyStart")
		eventArgs.Cancel = Cancel

	End Sub

	Private Sub txt4WeeklyStart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt4WeeklyStart.Enter
		SelectText(Me.txt4WeeklyStart, 0)
	End Sub

	Private Sub txt4WeeklyStart_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt4WeeklyStart.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Same key filtering as the fortnightly field: a 0 from ValidDigit suppresses the
		' keystroke.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)

		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub txt4WeeklyStart_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt4WeeklyStart.Validating

		Dim Cancel As Boolean = eventArgs.Cancel
		Cancel = Not ValidateControl("txt4WeeklyStart")
		eventArgs.Cancel = Cancel

	End Sub

End Class
