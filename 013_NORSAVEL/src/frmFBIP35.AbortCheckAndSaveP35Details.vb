' Validates a return before it is submitted and stores the form's figures as a single P35Detail
' record. AbortCheck runs its checks against the form's controls and shared global state, shows
' one message, and returns True when submission should stop. Along the way it resets and may set
' gobjGlobalData.CISDeductions, and it may set ValidationPassed. SaveP35Details copies every box
' and option into the first item of mcolP35Details, then inserts or updates it through
' gobjVELRERIX according to mblnP35DetailExist. The text handlers set Dirty on every edit, and
' only a successful save clears it.
Option Strict Off
Option Explicit On

Partial Friend Class frmFBIP35
	Inherits System.Windows.Forms.Form
	
	' Local copy of extant P35Detail

	Private mblnP35DetailExist As Boolean

	''' <summary>
	''' Only Item(1) is ever read or written. When the collection is empty, SaveP35Details replaces
	''' it with a new collection holding one item.
	''' </summary>
	Private mcolP35Details As VELRERIX.clsP35Details
	
    ''' <summary>
    ''' Any edit marks the form as unsaved; SaveP35Details resets Dirty only after a write succeeds.
    ''' </summary>
    Private Sub txtTotalTax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalTax.TextChanged

        Dirty = True
		
	End Sub

	Private Sub txtTotalTax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalTax.Enter
		
		' Entry behaviour is delegated to SelectText, with the same arguments as the other two
		' Enter handlers.
		Call SelectText(txtTotalTax, 0)
		
	End Sub
	
	Private Sub txtTotalTax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalTax.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' A result of 0 means ValidDigit rejected the key, and the event is then marked handled so
		' nothing is typed.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		' The character is written back before the zero test, so any key ValidDigit returns in
		' place of the typed one is what reaches the box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub

	Private Sub txtTotalTax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTotalTax.Validating
		' Cancel is read and written back unchanged, so this handler never keeps focus in the box.
		Dim Cancel As Boolean = eventArgs.Cancel
		
        ' An empty box becomes the literal "0.00" instead of being formatted, and PopulateTotals
        ' then runs in both cases.
        If txtTotalTax.Text = "" Then
            txtTotalTax.Text = "0.00"
        Else
            Call FormatNumber_Renamed(txtTotalTax, 2)
        End If

        Call PopulateTotals()
		
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub txtTotalTaxandNic_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalTaxandNic.TextChanged

        ' Marks the form unsaved, in the same way as the txtTotalTax handler.
        Dirty = True
		
	End Sub

	Private Sub txtTotalTaxandNic_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalTaxandNic.Enter
		
		Call SelectText(txtTotalTaxandNic, 0)
		
	End Sub
	
	Private Sub txtTotalTaxandNic_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalTaxandNic.KeyPress
		
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		
		' Same key filtering as txtTotalTax: a 0 from ValidDigit suppresses the key.
		KeyAscii = ValidDigit(KeyAscii, False, True)
		
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub

	Private Sub txtTotalTaxandNic_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTotalTaxandNic.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
        ' Blank becomes "0.00", otherwise the text is formatted to 2 places, and PopulateTotals is
        ' called either way.
        If txtTotalTaxandNic.Text = "" Then
            txtTotalTaxandNic.Text = "0.00"
        Else
            Call FormatNumber_Renamed(txtTotalTaxandNic, 2)
        End If

        Call PopulateTotals()

		eventArgs.Cancel = Cancel
		
	End Sub

	Private Sub txtUniqueID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUniqueID.Enter
		
		Call SelectText(txtUniqueID, 0)
		
	End Sub
	
	''' <summary>
	''' Returns True to stop the submission. vblnMultiSelect skips every form-field check, so only
	''' demo mode can abort a multi-selection. vblncmdSave matters only at the end, where a failed
	''' validation aborts unless the call comes from save. Errors are re-raised to the caller.
	''' </summary>
	Private Function AbortCheck(ByVal vblncmdSave As Boolean, ByVal vblnMultiSelect As Boolean) As Boolean
		
		On Error GoTo AbortCheck_Error
		
		Dim abort As Boolean
		Dim blnPayYetToRun As Boolean
		Dim objEmployees As VELRERIX.clsEmployees
		Dim objEmployee As VELRERIX.clsEmployee
		
		Dim frmLogon As frmFBILogon
		Dim frmNoEmployees As frmNoEmployees
		Dim strErr As String
		Dim lngRet As Integer
		Dim Cancel As Boolean
		Dim blnNoEmployees As Boolean = False

		strErr = ""
		
		abort = False
		Cancel = False
        ' Reset on every call so that the flag reflects only this check. It is set again below
        ' when the CIS deductions box is not "0.00".
        gobjGlobalData.CISDeductions = False

        ' Demo mode stops every submission before any other check. Only the listed variants get an
        ' explanatory message; any other variant aborts silently.
        If gobjGlobalData.DemoMode Then
            Select Case gobjGlobalData.CurrentVariant.VariantType
                Case NORMEVEX.clsProductLicense.puProductVariantType.qpvOps, NORMEVEX.clsProductLicense.puProductVariantType.qpvMRCPOps
                    Call DisplayInformationMessage("In order to efile submissions you need to register the product." & vbNewLine & vbNewLine & _
                                                    "You can obtain a registration PIN by calling TALMEVIK Solutions Ltd on 0117 4960000.")

                Case NORMEVEX.clsProductLicense.puProductVariantType.qpvGalralia
                    Call DisplayInformationMessage("In order to efile submissions you need to register the product." & vbNewLine & vbNewLine & _
                                                    "You can obtain a registration PIN by emailing the Galralia sales at sales@galralia.example")
            End Select

            Return True
        End If

        ' These checks run only for the full-and-complete and P35-part types with a single
        ' selection. Each failure selects the relevant tab, shows its message and returns True at
        ' once. For example, a compensation of 120.00 against 100.00 recovered aborts on tab 4.
        ' The texts must convert with CDbl.
        If (gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Or gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part) And (Not vblnMultiSelect) Then
            If (CDbl(txtSMPCompensation.Text) > CDbl(txtSMPRecovered.Text)) Then
                abort = True
                tabP35.SelectedIndex = 4
                Call DisplayInformationMessage("NIC Compensation for SMP cannot be greater than SMP recovered.")
                AbortCheck = abort
                Exit Function
            End If

            If (CDbl(txtOSPPCompensation.Text) > CDbl(txtOSPPRecovered.Text)) Then
                abort = True
                tabP35.SelectedIndex = 4
                Call DisplayInformationMessage("NIC Compensation for OSPP cannot be greater than OSPP recovered.")
                AbortCheck = abort
                Exit Function
            End If

            If (CDbl(txtASPPCompensation.Text) > CDbl(txtASPPRecovered.Text)) Then
                abort = True
                tabP35.SelectedIndex = 4
                Call DisplayInformationMessage("NIC Compensation for ASPP cannot be greater than ASPP recovered.")
                AbortCheck = abort
                Exit Function
            End If

            If (CDbl(txtSAPCompensation.Text) > CDbl(txtSAPRecovered.Text)) Then
                abort = True
                tabP35.SelectedIndex = 4
                Call DisplayInformationMessage("NIC Compensation for SAP cannot be greater than SAP recovered.")
                AbortCheck = abort
                Exit Function
            End If

            ' A zero payment asks a Yes/No question. Yes carries on; any other answer returns True
            ' with tab 5 shown and no further message.
            If (CDbl(txtTotalPaid.Text) = 0) Then
                Cancel = True
                strErr = "Payments made to IR is zero. Do you wish to Continue?"
                lngRet = MsgBox(strErr, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, gobjGlobalData.CurrentVariant.ApplicationTitle)
                Select Case lngRet
                    Case MsgBoxResult.Yes
                        abort = False
                    Case Else
                        abort = True
                        tabP35.SelectedIndex = 5
                        AbortCheck = abort
                        Exit Function
                End Select
            End If

            ' Checking the same index in both option pairs, both 0 or both 1, is rejected as
            ' inconsistent.
            If (_optP38ADue_0.Checked = True And _optFormForEveryone_0.Checked = True) Then
                abort = True
                tabP35.SelectedIndex = 0
                Call DisplayInformationMessage("The P38A Declaration is not compatable with your answer to checklist 1 question 1.")
                AbortCheck = abort
                Exit Function
            End If

            If (_optP38ADue_1.Checked = True And _optFormForEveryone_1.Checked = True) Then
                abort = True
                tabP35.SelectedIndex = 0
                Call DisplayInformationMessage("The P38A Declaration is not compatable with your answer to checklist 1 question 1.")
                AbortCheck = abort
                Exit Function
            End If
        End If

        If vblnMultiSelect Then
            abort = False
        End If

        ' Unlike the checks above, these do not return early. Each failure sets abort and
        ' overwrites strErr, so only the text of the last failing check is shown, in the single
        ' message near the end.
        If Not vblnMultiSelect Then

            ' Check to see if payroll has yet to run
            objEmployees = New VELRERIX.clsEmployees()
            ' Loads the current company's employees. When the lookup returns False, the Else
            ' branch below handles it as a company with no employees.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", mlngCurrentCompany, objEmployees, "") Then
                For Each objEmployee In objEmployees.CollectionObj
                    ' Any employee with LastPayWM above 0 sets blnPayYetToRun, and the loop stops
                    ' at the first one found.
                    If objEmployee.LastPayWM > 0 Then
                        blnPayYetToRun = True
                        Exit For
                    End If
                Next objEmployee
                ' The test compares the text itself, so only exactly "0.00" counts as no CIS
                ' deductions. With no employee meeting the test above, this is a nil return and
                ' aborts.
                If blnPayYetToRun = False And txtCISDeductions.Text = "0.00" Then
                    strErr = "Nil returns are not accepted online."
                    abort = True
                End If
                ' A non-zero CIS figure sets the global flag. If NoPayments is also true,
                ' validation is treated as passed.
                If Not txtCISDeductions.Text = "0.00" Then
                    ' Dont check for period no payment was made.
                    If NoPayments = True Then
                        ValidationPassed = True
                    End If
                    gobjGlobalData.CISDeductions = True

                End If
            Else
                ' With no employees and no CIS deductions, the frmNoEmployees dialog replaces the
                ' usual message. blnNoEmployees then suppresses the message at the end.
                If txtCISDeductions.Text = "0.00" Then
                    frmNoEmployees = New frmNoEmployees
                    frmNoEmployees.ShowDialog()
                    frmNoEmployees = Nothing
                    abort = True
                    blnNoEmployees = True
                Else
                    ' Dont check for period no payment was made. 
                    If NoPayments = True Then
                        ' In this branch the CIS flag is set only together with NoPayments, unlike
                        ' the branch where employees were found.
                        ValidationPassed = True
                        gobjGlobalData.CISDeductions = True

                    End If
                End If
            End If

            ' txtNoParts must hold text that CInt accepts. A conversion error jumps to the handler
            ' and is re-raised.
            If (CInt(txtNoParts.Text) = 0 And gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP35Part) Then
                abort = True
                strErr = "You must enter number of parts."
                tabP35.SelectedIndex = 0
                txtNoParts.Focus()
            End If

            ' For the P14-part type, an empty Unique ID aborts and moves focus to the box.
            If (Len(txtUniqueID.Text) = 0 And gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIP14Part) Then
                abort = True
                strErr = "You must enter a Unique ID."
                txtUniqueID.Focus()
            End If

            If gobjGlobalData.FBIType <> modEnums.qgFBIType.qgFBIP14Part Then


                ' IsNumericNet guards CInt, so non-numeric text gets its own message. CInt rounds
                ' before the sign test: "-0.4" becomes 0 and passes, while "-0.6" becomes -1 and
                ' fails.
                If IsNumericNet(txtIncentive.Text) Then
                    If CInt(txtIncentive.Text) < 0 Then
                        strErr = "Negative value for Summary Incentive Payment"
                        abort = True
                    End If
                Else
                    strErr = "Summary Incentive Payment value must be numeric"
                    abort = True
                End If
            End If

            If lstCompany.SelectedItems.Count = 0 And gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then
                abort = True
                strErr = "You must select a company."
            End If

            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then

                ' Status "S" always aborts. Status "P" also always aborts but offers a status
                ' query. Yes opens the logon form with the current type's option checked and
                ' QuerySubmissionStatus set, then continues to the later checks. No returns
                ' immediately, without the final message.
                If gobjGlobalData.CurrentCompany.EOYStatus = "S" Then
                    abort = True
                    strErr = "This company has already been successfully transmitted"
                ElseIf gobjGlobalData.CurrentCompany.EOYStatus = "P" Then
                    abort = True
                    lngRet = MsgBox("This company has already been submitted and is awaiting a response from HMRC." & _
                        vbNewLine & vbNewLine & _
                        "Do you want to query the submission status now?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                    If lngRet = MsgBoxResult.Yes Then
                        frmLogon = New frmFBILogon
                        With frmLogon
                            .OptFBIType(CShort(gobjGlobalData.FBIType)).Checked = True
                            .QuerySubmissionStatus = True
                            .ShowDialog()
                        End With
                        frmLogon = Nothing
                    Else
                        AbortCheck = abort
                        Exit Function
                    End If
                End If
            End If

            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then

                ' strErr is cleared before it is handed to CheckStatutory, so for this type the
                ' text of earlier failures is not what gets shown.
                strErr = ""
                If Not CheckStatutory(strErr) Then
                    abort = True
                End If
            End If

            ' One message covers every accumulated failure. It is skipped when the no-employees
            ' dialog has already been shown.
            If abort And Not blnNoEmployees Then
                Call DisplayInformationMessage(strErr)
            End If

            ' For full-and-complete, unpassed validation is always reported. It aborts only when
            ' vblncmdSave is False, so a save can still go ahead.
            If Not ValidationPassed And gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBIFullandComplete Then
                Call DisplayInformationMessage("Company has not passed validation.")
                If Not vblncmdSave Then
                    abort = True
                End If
            End If
        End If

        AbortCheck = abort

        Exit Function
		
' Errors tagged "NORSAVEL" are relabelled with this method's name so the caller can tell where
' they came from. Every error is re-raised, so the caller must handle it.
AbortCheck_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBI.AbortCheck"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
		Exit Function
		
	End Function
	
	''' <summary>
	''' Returns True only when the insert or update succeeds. Each amount box maps empty text to 0
	''' and anything else through CDbl, and each option pair maps index 0 to True.
	''' </summary>
	Private Function SaveP35Details() As Boolean
		
		On Error GoTo SaveP35Details_Error
		
		SaveP35Details = False
		
		' An empty collection is replaced by one holding a single item, so Item(1) below always
		' exists.
		If mcolP35Details.Count < 1 Then
			
			mcolP35Details = New VELRERIX.clsP35Details()
			mcolP35Details.Add("")
			
		End If
		
		With mcolP35Details.Item(1)
			If Not mblnP35DetailExist Then
				' A new record is given the key -1 before its first insert; an existing record
				' keeps its key, so the update targets it.
				.PKP35Detail = -1
				
			End If
			
			.FKCompany = mlngCurrentCompany
			
			' All amount fields follow this pattern: "" gives 0 and "12.50" gives 12.5.
			' Non-numeric text makes CDbl raise, and the error is re-raised to the caller.
			If txtSSPRecovered.Text = "" Then
				.SSPRecovered = 0
			Else
				.SSPRecovered = CDbl(txtSSPRecovered.Text)
			End If
			
			If txtSMPRecovered.Text = "" Then
				.SMPRecovered = 0
			Else
				.SMPRecovered = CDbl(txtSMPRecovered.Text)
			End If
			
            If txtSMPCompensation.Text = "" Then
                .SMPCompensation = 0
            Else
                .SMPCompensation = CDbl(txtSMPCompensation.Text)
            End If
			
			If txtOSPPRecovered.Text = "" Then
				.OSPPRecovered = 0
			Else
				.OSPPRecovered = CDbl(txtOSPPRecovered.Text)
			End If

            If txtOSPPCompensation.Text = "" Then
                .OSPPCompensation = 0
            Else
                .OSPPCompensation = CDbl(txtOSPPCompensation.Text)
            End If

            If txtASPPRecovered.Text = "" Then
                .ASPPRecovered = 0
            Else
                .ASPPRecovered = CDbl(txtASPPRecovered.Text)
            End If

            If txtASPPCompensation.Text = "" Then
                .ASPPCompensation = 0
            Else
                .ASPPCompensation = CDbl(txtASPPCompensation.Text)
            End If

            If txtSAPRecovered.Text = "" Then
                .SAPRecovered = 0
            Else
                .SAPRecovered = CDbl(txtSAPRecovered.Text)
            End If

            If txtSAPCompensation.Text = "" Then
                .SAPCompensation = 0
            Else
                .SAPCompensation = CDbl(txtSAPCompensation.Text)
            End If
			
			If txtTotalPaid.Text = "" Then
				.TaxNIAlreadyPaid = 0
			Else
				.TaxNIAlreadyPaid = CDbl(txtTotalPaid.Text)
			End If
			
            If txtTaxAdvance.Text = "" Then
                .TaxAdvance = 0
            Else
                .TaxAdvance = CDbl(txtTaxAdvance.Text)
            End If
			
			If txtSSPSMPFunding.Text = "" Then
				.StatutoryFunding = 0
			Else
				.StatutoryFunding = CDbl(txtSSPSMPFunding.Text)
			End If

             ' The CIS and subcontractor figures follow the same empty-to-zero rule as the amounts
             ' above.
             If txtCISDeductions.Text = "" Then
                 .CISDeductions = 0
             Else
                 .CISDeductions = CDbl(txtCISDeductions.Text)
            End If
            If txtSubContractors.Text = "" Then
                .SubContractorDeductions = 0
            Else
                .SubContractorDeductions = CDbl(txtSubContractors.Text)
            End If
            


            If txtTotalNICs.Text = "" Then
                .TotalNICs = 0
            Else
                .TotalNICs = CDbl(txtTotalNICs.Text)
            End If

            If txtTotalTax.Text = "" Then
                .TotalTax = 0
            Else
                .TotalTax = CDbl(txtTotalTax.Text)
            End If


            If txtTotalTaxandNic.Text = "" Then
                .TotalTaxandNIC = 0
            Else
                .TotalTaxandNIC = CDbl(txtTotalTaxandNic.Text)
            End If

            If txtSLoanDed.Text = "" Then
                .TotalSLoan = 0
            Else
                .TotalSLoan = CDbl(txtSLoanDed.Text)
            End If

            If txtIncentive.Text = "" Then
                .IncentivePayment = 0
            Else
                .IncentivePayment = CDbl(txtIncentive.Text)
            End If
			
			' Only option index 0 gives True, so a pair with neither button checked is stored as
			' False.
			If _optP14Enclosed_0.Checked Then
				.P14Enclosed = True
			Else
				.P14Enclosed = False
			End If
			
			If _optP38ADue_0.Checked Then
				.P38ADue = True
			Else
				.P38ADue = False
			End If
			
			If _optP11D_0.Checked Then
				.P11DDue = True
			Else
				.P11DDue = False
			End If
			
			' NoParts is assigned only when the box has text; a blank box leaves the item's
			' current value in place.
			If Len(txtNoParts.Text) > 0 Then
				.NoParts = CInt(txtNoParts.Text)
            End If

            ' The checklist answers below are stored by the same rule: index 0 checked gives True,
            ' anything else gives False.
            If _optFormForEveryone_0.Checked Then
                .FormForEveryone = True
            Else
                .FormForEveryone = False
            End If

            If _optFreeOfTaxPayments_0.Checked Then
                .FreeOfTaxPayments = True
            Else
                .FreeOfTaxPayments = False
            End If

            If _optExpensesorBenefits_0.Checked Then
                .ExpensesorBenefits = True
            Else
                .ExpensesorBenefits = False
            End If

            If _optEmpOutOfUK_0.Checked Then
                .EmpOutOfUK = True
            Else
                .EmpOutOfUK = False
            End If

            If _optEmpOutOfUKIsInc_0.Checked Then
                .EmpOutOfUKIsInc = True
            Else
                .EmpOutOfUKIsInc = False
            End If

            If _optEmpPaidtoThirdParty_0.Checked Then
                .EmpPaidtoThirdParty = True
            Else
                .EmpPaidtoThirdParty = False
            End If

            If _optEmpPaidtoThirdPartyIsInc_0.Checked Then
                .EmpPaidtoThirdPartyIsInc = True
            Else
                .EmpPaidtoThirdPartyIsInc = False
            End If

            If _optServicePayments_0.Checked Then
                .ServicePayments = True
            Else
                .ServicePayments = False
            End If

            If _optServicePaymentsIsInc_0.Checked Then
                .ServicePaymentsIsInc = True
            Else
                .ServicePaymentsIsInc = False
            End If



		End With
		
		' The exist flag is set only when the insert succeeds, so later saves go through the
		' update once the record is stored.
		If Not mblnP35DetailExist Then
			' The insert's result becomes both the return value and the exist flag.
			SaveP35Details = gobjVELRERIX.TorteTecInsertEntity("P35Detail", mcolP35Details.Item(1), -1)
			mblnP35DetailExist = SaveP35Details
        Else
            SaveP35Details = gobjVELRERIX.TorteTecUpdateEntity("P35Detail", mcolP35Details.Item(1))
        End If

        ' Dirty is cleared only when the insert or update succeeds.
        If SaveP35Details Then Dirty = False
		
		Exit Function
		
' Errors tagged "NORSAVEL" are relabelled with this method's name, and every error is re-raised to
' the caller.
SaveP35Details_Error: 
		
		If UCase(Err.Source) = "NORSAVEL" Then
			Err.Source = "frmFBI.SaveP35Details"
		End If
		
		Err.Raise(Err.Number, Err.Source, Err.Description)
		
		
	End Function
	
End Class
