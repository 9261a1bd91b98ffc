Option Strict Off
Option Explicit On

Imports VELRERIX
Imports TelreNia1718
Imports DORVAVO
Imports BRASAVEL
Imports GalneRen1718
Imports NORMEVEX
Imports BELDAVO

Partial Friend Class frmEmployeeBF
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Rebuilds mcolEmployeeBFNIs from the three NI code columns on the screen. Returns True on
	''' success. Any failure, including text that CDbl cannot convert, is raised again to the
	''' caller.
	''' </summary>
	Private Function CopyControlsToEmployeeBFNICollection() As Boolean
		'
		'** Populate the BF collection from the screen
		'
		
		Dim intNICode0 As Integer
		Dim curUELPT As Double
		Dim objNICode As VELRERIX.clsEmployeeBFNI
		
		On Error GoTo err_CopyControlsToEmployeeBFNICollection
		
		'
		'** Get the Lower Earnings Limit for the current employee
		'
		curUELPT = GetNILELForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee)
		' The collection is emptied first, so each call rebuilds exactly three records in column
		' order 0, 1, 2 instead of appending to earlier ones.
		mcolEmployeeBFNIs.Clear()
		
		'** FKLUNICode0 - NICode 0
		objNICode = mcolEmployeeBFNIs.Add("")
		With objNICode
			
			'** PKEmployeeNICode
			If txtPKEmployeeBFNI.Item(intNICode0).Text = "" Then
				' A blank key box is stored as -1 rather than 0.
				.PKEmployeeBFNI = -1
			Else
				.PKEmployeeBFNI = CInt(txtPKEmployeeBFNI.Item(intNICode0).Text)
			End If
			
			'** FKLUNICode - DataItem is Class in frmCodeSelect
			Dim objDataItem As DataItem
			' With nothing selected, SelectedIndex is -1 and this lookup raises an error. That
			' error goes to the handler and on to the caller, so no partial result is returned as
			' True.
			objDataItem = cboNICode0.Items(cboNICode0.SelectedIndex)
			.FKLUNICode = objDataItem.ID
			
			'** NICode Order
			.NICodeOrder = 0
			
			'** NIEarnings
			If txtUptoLEL0.Text = "" Then
				' Blank boxes count as 0. Any other text must convert with CDbl under the current
				' culture, or the whole copy fails.
				.UpToLELEarnings = 0
			Else
				.UpToLELEarnings = CDbl(txtUptoLEL0.Text)
			End If
			
			'** NILELtoPT
			If txtLELtoPT0.Text = "" Then
				.LELToPriTEarnings = 0
			Else
				.LELToPriTEarnings = CDbl(txtLELtoPT0.Text)
			End If
			
			'** NIPTtoST
			If txtPTtoST0.Text = "" Then
				.PriTToSecTEarnings = 0
			Else
				.PriTToSecTEarnings = CDbl(txtPTtoST0.Text)
			End If
			
			If txtSTtoUEL0.Text = "" Then
				.SecTToUELEarnings = 0
			Else
				.SecTToUELEarnings = CDbl(txtSTtoUEL0.Text)
			End If
			
			'**  NIAboveUEL
			If txtAboveUEL0.Text = "" Then
				.AboveUEL = 0
			Else
				.AboveUEL = CDbl(txtAboveUEL0.Text)
			End If
			
			'**  NITotal
			If txtTotalNI0.Text = "" Then
				.NITotal = 0
			Else
				.NITotal = CDbl(txtTotalNI0.Text)
			End If
			
			'**  NIEe
			If txtEeNI0.Text = "" Then
				.NIEe = 0
			Else
				.NIEe = CDbl(txtEeNI0.Text)
			End If
			
			'**  NIEr
			If txtErNI0.Text = "" Then
				.NIEr = 0
			Else
				.NIEr = CDbl(txtErNI0.Text)
			End If
			
			'**  NIEarnings
			'*******************************CHANGED FOR FISCAL YEAR 09/10
			If gobjGlobalData.STGreaterThanPT Then
				' NIEarnings sums the bands up to the upper limit and NIGross adds AboveUEL on
				' top, so at this point NIGross minus NIEarnings equals AboveUEL. Example: 100 +
				' 200 + 300 + 0 + 0 gives NIEarnings 600, and with AboveUEL 50 NIGross is 650. The
				' flag decides which set of band properties is summed.
				.NIEarnings = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + .SecTToUAPEarnings + .UAP2UEL
				.NIGross = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + .SecTToUAPEarnings + .UAP2UEL + .AboveUEL
			Else
				.NIEarnings = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + .PriTToUAPEarnings + .UAP2UEL
				.NIGross = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + .PriTToUAPEarnings + .UAP2UEL + .AboveUEL
			End If
			
			'** Stick in 0's if below Lower Earnings Limit
			If .NIEarnings < curUELPT Then
				.NIEarnings = 0
				.UpToLELEarnings = 0
			End If
			
		End With
		
		'** FKLUNICode1 - NICode 1
		objNICode = mcolEmployeeBFNIs.Add("")
		With objNICode
			
			'** PKEmployeeNICode
			If txtPKEmployeeBFNI.Item(1).Text = "" Then
				.PKEmployeeBFNI = -1
			Else
				.PKEmployeeBFNI = CInt(txtPKEmployeeBFNI.Item(1).Text)
			End If
			
			'** FKLUNICode - DataItem is Class in frmCodeSelect
			Dim objDataItem As DataItem
			objDataItem = cboNICode1.Items(cboNICode1.SelectedIndex)
			.FKLUNICode = objDataItem.ID
			
			'** NICode Order
			.NICodeOrder = 1
			
			'** NIEarnings
			If txtUptoLEL1.Text = "" Then
				.UpToLELEarnings = 0
			Else
				.UpToLELEarnings = CDbl(txtUptoLEL1.Text)
			End If
			
			'** NILELtoPT
			If txtLELtoPT1.Text = "" Then
				.LELToPriTEarnings = 0
			Else
				.LELToPriTEarnings = CDbl(txtLELtoPT1.Text)
			End If
			
			'** NIPTtoST
			If txtPTtoST1.Text = "" Then
				.PriTToSecTEarnings = 0
			Else
				.PriTToSecTEarnings = CDbl(txtPTtoST1.Text)
			End If
			
			If txtSTtoUEL1.Text = "" Then
				.SecTToUELEarnings = 0
			Else
				.SecTToUELEarnings = CDbl(txtSTtoUEL1.Text)
			End If
			
			'**  NIAboveUEL
			If txtAboveUEL1.Text = "" Then
				.AboveUEL = 0
			Else
				.AboveUEL = CDbl(txtAboveUEL1.Text)
			End If
			
			'**  NITotal
			If txtTotalNI1.Text = "" Then
				.NITotal = 0
			Else
				.NITotal = CDbl(txtTotalNI1.Text)
			End If
			
			'**  NIEe
			If txtEeNI1.Text = "" Then
				.NIEe = 0
			Else
				.NIEe = CDbl(txtEeNI1.Text)
			End If
			
			
			'**  NIEr
			If txtErNI1.Text = "" Then
				.NIEr = 0
			Else
				.NIEr = CDbl(txtErNI1.Text)
			End If
			
			'**  NIEarnings
			'*******************************CHANGED FOR FISCAL YEAR 09/10
			If gobjGlobalData.STGreaterThanPT Then
				' Same sums as the first column. NIGross exceeds NIEarnings by exactly AboveUEL
				' until the limit test below.
				.NIEarnings = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + .SecTToUAPEarnings + .UAP2UEL
				.NIGross = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + .SecTToUAPEarnings + .UAP2UEL + .AboveUEL
			Else
				.NIEarnings = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + .PriTToUAPEarnings + .UAP2UEL
				.NIGross = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + .PriTToUAPEarnings + .UAP2UEL + .AboveUEL
			End If
			
			'** Stick in 0's if below Lower Earnings Limit
			If .NIEarnings < curUELPT Then
				.NIEarnings = 0
				.UpToLELEarnings = 0
			End If
			
		End With
		
		'** FKLUNICode2 - NICode 2
		objNICode = mcolEmployeeBFNIs.Add("")
		With objNICode
			
			'** PKEmployeeNICode
			If txtPKEmployeeBFNI.Item(2).Text = "" Then
				.PKEmployeeBFNI = -1
			Else
				.PKEmployeeBFNI = CInt(txtPKEmployeeBFNI.Item(2).Text)
			End If
			
			'** FKLUNICode - DataItem is Class in frmCodeSelect
			Dim objDataItem As DataItem
			objDataItem = cboNICode2.Items(cboNICode2.SelectedIndex)
			.FKLUNICode = objDataItem.ID
			
			'** NICode Order
			.NICodeOrder = 2
			
			'** NIEarnings
			If txtUptoLEL2.Text = "" Then
				.UpToLELEarnings = 0
			Else
				.UpToLELEarnings = CDbl(txtUptoLEL2.Text)
			End If
			
			'** NILELtoPT
			If txtLELtoPT2.Text = "" Then
				.LELToPriTEarnings = 0
			Else
				.LELToPriTEarnings = CDbl(txtLELtoPT2.Text)
			End If
			
			'** NIPTtoST
			If txtPTtoST2.Text = "" Then
				.PriTToSecTEarnings = 0
			Else
				.PriTToSecTEarnings = CDbl(txtPTtoST2.Text)
			End If
			
			If txtSTtoUEL2.Text = "" Then
				.SecTToUELEarnings = 0
			Else
				.SecTToUELEarnings = CDbl(txtSTtoUEL2.Text)
			End If
			
			'**  NIAboveUEL
			If txtAboveUEL2.Text = "" Then
				.AboveUEL = 0
			Else
				.AboveUEL = CDbl(txtAboveUEL2.Text)
			End If
			
			'**  NITotal
			If txtTotalNI2.Text = "" Then
				.NITotal = 0
			Else
				.NITotal = CDbl(txtTotalNI2.Text)
			End If
			
			'**  NIEe
			If txtEeNI2.Text = "" Then
				.NIEe = 0
			Else
				.NIEe = CDbl(txtEeNI2.Text)
			End If
			
			'**  NIEr
			If txtErNI2.Text = "" Then
				.NIEr = 0
			Else
				.NIEr = CDbl(txtErNI2.Text)
			End If
			
			'**  NIEarnings
			'*******************************CHANGED FOR FISCAL YEAR 09/10
			If gobjGlobalData.STGreaterThanPT Then
				' Same sums as the first column. NIGross exceeds NIEarnings by exactly AboveUEL
				' until the limit test below.
				.NIEarnings = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + .SecTToUAPEarnings + .UAP2UEL
				.NIGross = .UpToLELEarnings + .LELToPriTEarnings + .PriTToSecTEarnings + .SecTToUAPEarnings + .UAP2UEL + .AboveUEL
			Else
				.NIEarnings = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + .PriTToUAPEarnings + .UAP2UEL
				.NIGross = .UpToLELEarnings + .LELToSecTEarnings + .SecTToPriTEarnings + .PriTToUAPEarnings + .UAP2UEL + .AboveUEL
			End If
			
			'** Stick in 0's if below Lower Earnings Limit
			If .NIEarnings < curUELPT Then
				.NIEarnings = 0
				.UpToLELEarnings = 0
			End If
			
		End With
		
		CopyControlsToEmployeeBFNICollection = True
		
		Exit Function
		
err_CopyControlsToEmployeeBFNICollection: 
		' UCase makes the source test case-insensitive. Only errors whose source is still the
		' project name get this procedure's name, so an error already tagged further down keeps
		' its first source when raised again.
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.CopyControlsToEmployeeBFNICollection"
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Resets the pay, tax and holiday figures to "0.00" and clears the tax period selection. Each
	''' assignment that changes a box's text runs its TextChanged handler. For gross, net, free pay
	''' and holiday credits that sets Dirty and DirtyEmpBF with no Populated check, so clearing
	''' counts as an unsaved change.
	''' </summary>
	Private Function ClearBF() As Boolean
		
		On Error GoTo err_ClearBF
		
		cboTaxPeriod.SelectedIndex = -1
		txtGrossPay.Text = "0.00"
		txtTaxGrs.Text = "0.00"
		txtTaxableBenefits.Text = "0.00"
		txtTaxPaid.Text = "0.00"
		txtNetPay.Text = "0.00"
		txtFreePay.Text = "0.00"
		txtSMPPaid.Text = "0.00"
		txtSAPPaid.Text = "0.00"
		txtOSPP.Text = "0.00"
		txtShPP.Text = "0.00"
		txtStudentLoan.Text = "0.00"
		txtRounding.Text = "0.00"
		txtHolCreditsTaken.Text = "0.00"
		txtHolCreditsAccrued.Text = "0.00"
		
		ClearBF = True
		
		Exit Function
		
err_ClearBF: 
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.ClearBF"
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	''' <summary>
	''' Resets the NI band boxes to "0.00". When vblnXCode is True, each column's NI code selection
	''' is kept; when False, it goes back to the first entry.
	''' </summary>
	Private Function ClearBFNI(vlngBFNIColumn As qgBFNIColumn, vblnXCode As Boolean) As Boolean
		
		'**
		'** Fairly simply clear out the array controls
		'**
		Dim intStart As Integer
		Dim intNICode As Integer
		
		On Error GoTo err_ClearBFNI
		
		'** Do we need to do it for every column, or just one column ?
		If vlngBFNIColumn = qgBFNIColumn.qgBFNIColumnAll Then
			intStart = 0
		Else
			' The enum value itself is used as the starting column index.
			intStart = vlngBFNIColumn
		End If
		
		For intNICode = intStart To cboNICode.UBound
			If Not vblnXCode Then
				cboNICode(intNICode).SelectedIndex = 0
			End If
			txtUptoLEL(intNICode).Text = "0.00"
			txtLELtoET(intNICode).Text = "0.00"
			txtETtoUAP(intNICode).Text = "0.00"
			txtUAPtoUEL(intNICode).Text = "0.00"
			txtAboveUEL(intNICode).Text = "0.00"
			txtTotalNI(intNICode).Text = "0.00"
			txtEmployeeNI(intNICode).Text = "0.00"
			txtEmployerNI(intNICode).Text = "0.00"
			
			' These named boxes are reset for all three columns on every pass, whatever column was
			' requested.
			txtLELtoPT0.Text = "0.00"
			txtLELtoPT1.Text = "0.00"
			txtLELtoPT2.Text = "0.00"
			
			txtPTtoST0.Text = "0.00"
			txtPTtoST1.Text = "0.00"
			txtPTtoST2.Text = "0.00"
			txtSTtoUEL0.Text = "0.00"
			txtSTtoUEL1.Text = "0.00"
			txtSTtoUEL2.Text = "0.00"
			
			' Any column value below 3 stops after one pass. Only a value of 3 or more carries on
			' to cboNICode.UBound.
			If vlngBFNIColumn < 3 Then Exit For
		Next intNICode
		
		ClearBFNI = True
		
		Exit Function
		
err_ClearBFNI: 
		If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmEmployeeBF.ClearBFNI"
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
	End Function
	
	'UPGRADE_WARNING: Event txtAboveUEL.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtAboveUEL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAboveUEL.TextChanged
		Dim intIndex As Short = txtAboveUEL.GetIndex(eventSender)
		' Dirty flags are set only once Populated is true, so text written while it is false is
		' not counted as a change.
		If Populated Then
			Dirty = True
			DirtyEmpBFNI = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtAboveUEL.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtAboveUEL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAboveUEL.Enter
		Dim intIndex As Short = txtAboveUEL.GetIndex(eventSender)
		SelectText(txtAboveUEL(intIndex), 0)
	End Sub
	
	Private Sub txtAboveUEL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAboveUEL.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intIndex As Short = txtAboveUEL.GetIndex(eventSender)
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		' ValidDigit returns 0 for a rejected key. Handled then keeps the character out of the
		' box.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtAboveUEL.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtAboveUEL_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAboveUEL.Validating
		' Cancel is written back unchanged, so this handler never keeps focus in the box.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim intIndex As Short = txtAboveUEL.GetIndex(eventSender)
		' A blank or spaces-only box is set to "0.00" rather than being passed to the formatter.
		If Trim(txtAboveUEL.Item(intIndex).Text) <> "" Then
			FormatNumber_Renamed(txtAboveUEL(intIndex), 2)
		Else
			txtAboveUEL.Item(intIndex).Text = "0.00"
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtEmployeeNI.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtEmployeeNI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeNI.TextChanged
		Dim intIndex As Short = txtEmployeeNI.GetIndex(eventSender)
		If Populated Then
			Dirty = True
			DirtyEmpBFNI = True
			' Runs only after Populated, so loaded values are not passed to ClearArithmeticText.
			ClearArithmeticText(txtEmployeeNI.Item(intIndex)) '** OnChange
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtEmployeeNI.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtEmployeeNI_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmployeeNI.Enter
		Dim intIndex As Short = txtEmployeeNI.GetIndex(eventSender)
		SelectText(txtEmployeeNI(intIndex), 0)
	End Sub
	
	Private Sub txtEmployeeNI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeNI.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intIndex As Short = txtEmployeeNI.GetIndex(eventSender)
		' When ArithmeticCalcSetup returns True, the key is not filtered by ValidDigit here. A
		' result of 0 is still suppressed below.
		If Not ArithmeticCalcSetup(txtEmployeeNI(intIndex), KeyAscii, "") Then ' Let's check to see if we need Arithmetic
			KeyAscii = ValidDigit(KeyAscii, True, True) '** If we are not Arithmetic, then validate the Keyascii
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'UPGRADE_WARNING: Event txtEmployeeNI.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtEmployeeNI_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployeeNI.Validating
		Dim blnArithmetic As Boolean
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim intIndex As Short = txtEmployeeNI.GetIndex(eventSender)
		
		'** Check for arithmetic first, now that the control has been 'left'
		blnArithmetic = ArithmeticCalculation(txtEmployeeNI(intIndex), "")
		
		If Trim(txtEmployeeNI.Item(intIndex).Text) <> "" Then
			FormatNumber_Renamed(txtEmployeeNI(intIndex), 2)
		Else
			txtEmployeeNI.Item(intIndex).Text = "0.00"
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtEmployerNI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployerNI.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intIndex As Short = txtEmployerNI.GetIndex(eventSender)
		If Not ArithmeticCalcSetup(txtEmployerNI(intIndex), KeyAscii, "") Then ' Let's check to see if we need Arithmetic
			KeyAscii = ValidDigit(KeyAscii, True, True) '** If we are not Arithmetic, then validate the Keyascii
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'UPGRADE_WARNING: Event txtEmployerNI.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtEmployerNI_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEmployerNI.Validating
		Dim blnArithmetic As Boolean
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim intIndex As Short = txtEmployerNI.GetIndex(eventSender)
		
		'** Check for arithmetic first, now that the control has been 'left'
		blnArithmetic = ArithmeticCalculation(txtEmployerNI(intIndex), "")
		
		If Trim(txtEmployerNI.Item(intIndex).Text) <> "" Then
			FormatNumber_Renamed(txtEmployerNI(intIndex), 2)
		Else
			txtEmployerNI.Item(intIndex).Text = "0.00"
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtETtoUAP.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtETtoUAP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtETtoUAP.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim intIndex As Short = txtETtoUAP.GetIndex(eventSender)
		If Trim(txtETtoUAP.Item(intIndex).Text) <> "" Then
			FormatNumber_Renamed(txtETtoUAP(intIndex), 2)
		Else
			txtETtoUAP.Item(intIndex).Text = "0.00"
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtFreePay.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtFreePay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFreePay.TextChanged
		' There is no Populated guard here, unlike the NI band boxes. Any text change, including
		' one made in code, flags the header figures as dirty.
		Dirty = True
		DirtyEmpBF = True
	End Sub
	
	'UPGRADE_WARNING: Event txtFreePay.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtFreePay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFreePay.Enter
		SelectText(txtFreePay, 0)
	End Sub
	
	Private Sub txtFreePay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFreePay.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Let's validate the Keyascii
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtFreePay.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtFreePay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFreePay.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Unlike the NI band boxes, a blank value is not replaced with "0.00" before formatting.
		FormatNumber_Renamed(txtFreePay, 2)
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtGrossPay.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtGrossPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrossPay.TextChanged
		' No Populated guard, so the "0.00" written by ClearBF marks the form dirty when the text
		' differs.
		Dirty = True
		DirtyEmpBF = True
	End Sub
	
	'UPGRADE_WARNING: Event txtGrossPay.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtGrossPay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrossPay.Enter
		SelectText(txtGrossPay, 0)
	End Sub
	
	Private Sub txtGrossPay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGrossPay.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Let's validate the Keyascii
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtGrossPay.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtGrossPay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGrossPay.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		FormatNumber_Renamed(txtGrossPay, 2)
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtHolCreditsAccrued.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtHolCreditsAccrued_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolCreditsAccrued.TextChanged
		Dirty = True
		DirtyEmpBF = True
	End Sub
	
	'UPGRADE_WARNING: Event txtHolCreditsAccrued.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtHolCreditsAccrued_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolCreditsAccrued.Enter
		SelectText(txtHolCreditsAccrued, 0)
	End Sub
	
	Private Sub txtHolCreditsAccrued_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolCreditsAccrued.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Let's validate the Keyascii
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtHolCreditsAccrued.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtHolCreditsAccrued_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolCreditsAccrued.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		FormatNumber_Renamed(txtHolCreditsAccrued, 2)
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtHolCreditsTaken.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtHolCreditsTaken_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolCreditsTaken.TextChanged
		Dirty = True
		DirtyEmpBF = True
	End Sub
	
	'UPGRADE_WARNING: Event txtHolCreditsTaken.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtHolCreditsTaken_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHolCreditsTaken.Enter
		SelectText(txtHolCreditsTaken, 0)
	End Sub
	
	Private Sub txtHolCreditsTaken_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHolCreditsTaken.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Let's validate the Keyascii
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtHolCreditsTaken.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtHolCreditsTaken_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHolCreditsTaken.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		FormatNumber_Renamed(txtHolCreditsTaken, 2)
		eventArgs.Cancel = Cancel
	End Sub
	
	'UPGRADE_WARNING: Event txtLELtoET.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtLELtoET_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLELtoET.TextChanged
		Dim intIndex As Short = txtLELtoET.GetIndex(eventSender)
		If Populated Then
			Dirty = True
			DirtyEmpBFNI = True
		End If
	End Sub
	
	'UPGRADE_WARNING: Event txtLELtoET.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtLELtoET_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLELtoET.Enter
		Dim intIndex As Short = txtLELtoET.GetIndex(eventSender)
		SelectText(txtLELtoET(intIndex), 0)
	End Sub
	
	Private Sub txtLELtoET_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLELtoET.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim intIndex As Short = txtLELtoET.GetIndex(eventSender)
		' Let's validate the Keyascii
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	'UPGRADE_WARNING: Event txtLELtoET.Validating determines whether focus moves onto invalid data. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C6F5472B-085B-4AED-98F6-F46B87179C1A"'
	Private Sub txtLELtoET_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLELtoET.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim intIndex As Short = txtLELtoET.GetIndex(eventSender)
		' Blank text is turned into "0.00", so the box never stays empty after leaving it. That
		' keeps later reads from having to treat an empty band specially.
		If Trim(txtLELtoET.Item(intIndex).Text) <> "" Then
			FormatNumber_Renamed(txtLELtoET(intIndex), 2)
		Else
			txtLELtoET.Item(intIndex).Text = "0.00"
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtNIEeRebate_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
		KeyAscii = ValidDigit(KeyAscii, False, True)
	End Sub
	
	Private Sub txtNIEeRebate_Validate(ByRef Index As Short, ByRef Cancel As Boolean)
	End Sub
	
	Private Sub txtNIErRebate_KeyPress(ByRef Index As Short, ByRef KeyAscii As Short)
		KeyAscii = ValidDigit(KeyAscii, False, True)
	End Sub
	
	Private Sub txtNIErRebate_Validate(ByRef Index As Short, ByRef Cancel As Boolean)
	End Sub
	
	'UPGRADE_WARNING: Event txtNetPay.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtNetPay_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNetPay.TextChanged
		Dirty = True
		DirtyEmpBF = True
	End Sub
	
	'UPGRADE_WARNING: Event txtNetPay.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtNetPay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNetPay.Enter
		SelectText(txtNetPay, 0)
	End Sub
	
	Private Sub txtNetPay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNetPay.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Let's validate the Keyascii
		KeyAscii = ValidDigit(KeyAscii, False, True)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
End Class
