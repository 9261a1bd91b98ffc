Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    Public Function EnableTaxFrame() As Boolean
        'Sets the enabled state of all controls within the TaxFrame Frame control.

        ' enable appropriate label and control captions for Monthly / Weekly projection calculation, etc.

        On Error GoTo ErrLabel

        If gobjGlobalData.CurrentUser.QPayMode = False Then
            ' CyneTec Mode, show tax and NI calculation controls.

            ' Set lbls for pay day, tax and next pay day
            Select Case gobjGlobalData.PayFrequency
                ' Frequencies 2, 3 and 4 take the weekly captions. Every other value, including 1,
                ' is treated as monthly. SetDefaultValues uses the same grouping, so both must
                ' change together.
                Case 2, 3, 4
                    lblW1M1.Text = "W1"
                    lblPayatWM.Text = "Pay at Week"
                    lblTaxAtWM.Text = "Tax at Week"
                Case Else
                    lblW1M1.Text = "M1"
                    lblPayatWM.Text = "Pay at Month"
                    ' The tax caption is blanked rather than hidden because txtTaxAtWM is hidden
                    ' below for monthly payrolls.
                    lblTaxAtWM.Text = ""
            End Select

            ' makeTaxAtWM invisible, if a monthly payroll.
            Select Case gobjGlobalData.PayFrequency
                Case 2, 3, 4
                    txtTaxAtWM.Visible = True
                    lblPayWeeks.Visible = True
                    txtPayWeeks.Visible = True
                Case Else
                    txtTaxAtWM.Visible = False
                    lblPayWeeks.Visible = False
                    txtPayWeeks.Visible = False
            End Select

            If mblnTaxRebateDue = True Then
                chkPayRebate.Visible = True
            Else
                chkPayRebate.Visible = False
            End If

            ShowControlColourTextBox(txtTaxCode, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkW1M1, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecPayslipDate, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtPayAtWM, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtTaxAtWM, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtPayWeeks, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkPayRebate, qgControlTypeEnum.qgControlTypeEdit)
        ElseIf gobjGlobalData.CurrentUser.QPayMode = True Then
            ' Q-Pay Mode, same settings as CyneTec Mode.

            ' Set lbls for pay day, tax and next pay day
            Select Case gobjGlobalData.PayFrequency
                Case 2, 3, 4
                    lblW1M1.Text = "W1"
                    lblPayatWM.Text = "Pay at Week"
                    lblTaxAtWM.Text = "Tax at Week"
                Case Else
                    lblW1M1.Text = "M1"
                    lblPayatWM.Text = "Pay at Month"
                    lblTaxAtWM.Text = ""
            End Select

            ' makeTaxAtWM invisible, if a monthly payroll.
            Select Case gobjGlobalData.PayFrequency
                Case 2, 3, 4
                    txtTaxAtWM.Visible = True
                    lblPayWeeks.Visible = True
                    txtPayWeeks.Visible = True
                Case Else
                    txtTaxAtWM.Visible = False
                    lblPayWeeks.Visible = False
                    txtPayWeeks.Visible = False
            End Select

            If mblnTaxRebateDue = True Then
                chkPayRebate.Visible = True
            Else
                chkPayRebate.Visible = False
            End If

            ShowControlColourTextBox(txtTaxCode, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkW1M1, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecPayslipDate, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtPayAtWM, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtTaxAtWM, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtPayWeeks, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkPayRebate, qgControlTypeEnum.qgControlTypeEdit)
        End If

        EnableTaxFrame = True

        Exit Function
ErrLabel:
        Dim lErr As ErrObject
        lErr = Err
        ' Only errors whose Source is the bare project name (any case) get this method's name.
        ' Errors already tagged deeper down keep their source, and the error is always re-raised
        ' to the caller.
        If UCase(lErr.Source) = "NORSAVEL" Then
            lErr.Source = "frmMain.EnableTaxFrame"
        End If
        lErr.Raise(Err.Number, lErr.Source, Err.Description)
        lErr = Nothing
    End Function

    Public Function EnableNICFrame() As Boolean
        'Sets the enabled state of all controls within the Frame NICFrame control.

        ' CATERS FOR BOTH MONTHLY AND WEEKLY PAYROLLS.
        On Error GoTo ErrLabel

        If gobjGlobalData.CurrentUser.QPayMode = False Then
            ' CyneTec Mode.
            cmdNIRefund.Visible = False

            ' Compares the first four characters of the tax year as a number. For example,
            ' "2005/06" gives 2005, which hides NI holiday, while 2004 still shows it. A
            ' non-numeric prefix makes CInt throw into the handler.
            If CInt(LeftString(gobjGlobalData.TaxYear, 4)) > 2004 Then
                chkNIHoliday.Visible = False
                lblNIHoliday.Visible = False
            Else
                chkNIHoliday.Visible = True
                lblNIHoliday.Visible = True
            End If

            ShowControlColourControl(cboNICCode, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkNIHoliday, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkDirector, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(mecDirectorStartDate, qgControlTypeEnum.qgControlTypeEdit)

        ElseIf gobjGlobalData.CurrentUser.QPayMode = True Then
            ' Q-Pay Mode.
            cmdNIRefund.Visible = True

            lblNIHoliday.Visible = False
            chkNIHoliday.Visible = False

            ' In Q-Pay mode the NI code and director fields are display-only. NI holiday keeps the
            ' edit colour but is hidden above.
            ShowControlColourControl(cboNICCode, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(chkNIHoliday, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourControl(chkDirector, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(mecDirectorStartDate, qgControlTypeEnum.qgControlTypedisplay)
        End If

        EnableNICFrame = True

        Exit Function
ErrLabel:
        Dim lErr As ErrObject
        lErr = Err
        If UCase(lErr.Source) = "NORSAVEL" Then
            lErr.Source = "frmMain.EnableNICFrame"
        End If
        lErr.Raise(Err.Number, lErr.Source, Err.Description)
        lErr = Nothing
    End Function

    Public Function EnableResultsFrame() As Boolean
        'Sets the enabled state of all controls within the fraResults Frame control.

        Dim iLabel As Integer
        Dim strTaxYear As String = ""

        On Error GoTo ErrLabel

        ' With no current employee, nothing is changed and the method still reports success.
        If gobjGlobalData.CurrentEmployee Is Nothing = True Then
            EnableResultsFrame = True
            Exit Function
        End If

        ' if calculation type is target net pay, and 'results' had not yet been calc. then show only f/o controls.
        If (gobjGlobalData.CurrentEmployee.CalculationType = 1) And (Calculated = False) Then
            ' Target net pay & Results not yet calculated then show only lines, results and target net controls.

            ' Show Results frame 
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                ' In Q-Pay mode the results frame's visibility is left as it is.
                fraResults.Visible = True
            End If

            'If is a target net pay calculation then enable.
            lblTargetNetPay.Visible = True

            txtTargetNetPay.Visible = True

            'Hide all other buttons
            'save, save/next, save/carry forward, save/print, and more info for target net pay calcs.
            cmdMoreInfo.Visible = False
            cmdSave.Visible = False
            cmdSaveNext.Visible = False
            cmdCarryForward.Visible = False
            cmdPrint.Visible = False

            'Set form labels invisible
            For iLabel = 0 To 4
                lblFormLabel(iLabel).Visible = False
            Next

            'Results labels invisible
            lblResultsGrossPay.Visible = False
            lblResultsDeductions.Visible = False
            lblResultsNIC.Visible = False
            lblResultsTax.Visible = False
            lblResultsNetPay.Visible = False
            lblResultsTaxCredits.Visible = False
        Else
            cmdMoreInfo.Visible = True
            cmdSave.Visible = True

            'Set btns to be visible
            If gobjGlobalData.CurrentUser.QPayMode = True Then
                cmdSaveNext.Visible = True
                cmdCarryForward.Visible = False
            Else
                'CyneTec Mode
                cmdSaveNext.Visible = False

                ' Carry forward is offered only in CyneTec mode, when this is not a final payment and
                ' the system date is not in use.
                If FinalPayment = True Or gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                    cmdCarryForward.Visible = False
                Else
                    cmdCarryForward.Visible = True
                End If
            End If

            cmdPrint.Visible = True

            'Visible labels
            lblResultsGrossPay.Visible = True
            lblResultsDeductions.Visible = True
            lblResultsNIC.Visible = True
            lblResultsTax.Visible = True
            lblResultsNetPay.Visible = True

            For iLabel = 0 To 4
                lblFormLabel(iLabel).Visible = True
            Next iLabel

            If gobjGlobalData.CurrentEmployee.CalculationType = 1 Then
                lblTargetNetPay.Visible = True
                txtTargetNetPay.Visible = True
            Else
                lblTargetNetPay.Visible = False
                txtTargetNetPay.Visible = False
            End If

            'Tax year
            strTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4)

            'Do all Results fields and Labels
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                lblTaxCredits.Visible = True
                lblResultsTaxCredits.Visible = True
                ShowControlColourControl(lblResultsTaxCredits, qgControlTypeEnum.qgControlTypedisplay)

            Else
                lblResultsTaxCredits.Visible = False
                lblTaxCredits.Visible = False
                lblTaxCredit.Visible = False
            End If

            ShowControlColourControl(lblResultsGrossPay, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(lblResultsDeductions, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(lblResultsNIC, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(lblResultsTax, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourControl(lblResultsNetPay, qgControlTypeEnum.qgControlTypedisplay)

        End If

        EnableResultsFrame = True

        Exit Function
ErrLabel:
        Dim lErr As ErrObject
        lErr = Err
        If UCase(lErr.Source) = "NORSAVEL" Then
            lErr.Source = "frmMain.EnableResultsFrame"
        End If
        lErr.Raise(Err.Number, lErr.Source, Err.Description)
        lErr = Nothing
    End Function

	Public Function EnableBFPayandTaxFrame() As Boolean
		'Sets the enabled state of all controls within the Frame frameP45Section control.
		'in CyneTec case, visibility is determined by doing a P45 from TaxWks/TaxMths to 48/52, by setting
		'as if beginning-of-year, and therefore needing to start with P45-style Bfwd pay and tax figures.
		
		On Error GoTo ErrLabel
		
		If gobjGlobalData.CurrentUser.QPayMode = False Then
            ShowControlColourTextBox(txtP45TaxableGross, qgControlTypeEnum.qgControlTypeEdit)
            ShowControlColourTextBox(txtP45TaxPaid, qgControlTypeEnum.qgControlTypeEdit)

            ShowControlColourTextBox(txtThisEmpTaxableGross, qgControlTypeEnum.qgControlTypeEdit)

            ShowControlColourTextBox(txtThisEmpTaxPaid, qgControlTypeEnum.qgControlTypeEdit)

        ElseIf gobjGlobalData.CurrentUser.QPayMode = True Then
            ShowControlColourTextBox(txtP45TaxableGross, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtP45TaxPaid, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtThisEmpTaxableGross, qgControlTypeEnum.qgControlTypedisplay)
            ShowControlColourTextBox(txtThisEmpTaxPaid, qgControlTypeEnum.qgControlTypedisplay)
        End If
		
		EnableBFPayandTaxFrame = True
		
		Exit Function
ErrLabel: 
		Dim lErr As ErrObject
		lErr = Err
		If UCase(lErr.Source) = "NORSAVEL" Then
			lErr.Source = "frmMain.EnableBFPayandTaxFrame"
		End If
		lErr.Raise(Err.Number, lErr.Source, Err.Description)
		lErr = Nothing
	End Function
	
	Public Function EnableCalculateControls(ByVal vblnEnabled As Boolean) As Boolean
		'Sets the enabled state of all controls within the frameCalculate Frame control.
		
		'vblnEnabled = True / False
		
		On Error GoTo ErrLabel
		

		'Sets cmdViewNote.Visible = False.
		cmdViewNote.Visible = False
		
		'Sets cmdMoreInfo.Enabled = vblnEnabled.
		cmdMoreInfo.Enabled = vblnEnabled
		
		'Sets cmdSave.Enabled = vblnEnabled.
		cmdSave.Enabled = vblnEnabled
		
		'Sets cmdCarryForward.Enabled = vblnEnabled.
		cmdCarryForward.Enabled = vblnEnabled
		
		' In Q-Pay mode print stays disabled even when vblnEnabled is True. Brought-forward NIC
		' visibility follows the mode, not the argument.
		If gobjGlobalData.CurrentUser.QPayMode = True Then
			
			'QPay Mode.
			
			'Sets cmdPrint.Enabled = False.
			cmdPrint.Enabled = False
            cmdBFNIC.Visible = False
        Else
            'Sets cmdPrint.Enabled = vblnEnabled.
            cmdPrint.Enabled = vblnEnabled
            cmdBFNIC.Visible = True
		End If
		
		EnableCalculateControls = True
		
		Exit Function
ErrLabel: 
		Dim lErr As ErrObject
		lErr = Err
		If UCase(lErr.Source) = "NORSAVEL" Then
			lErr.Source = "frmMain.EnableCalculateControls"
		End If
		lErr.Raise(Err.Number, lErr.Source, Err.Description)
		lErr = Nothing
	End Function
	
	Public Function EnableAllMDIMenus(ByVal vblnEnabledState As Boolean) As Boolean
		
		'Enables the main menu on MDI form depending on the state of vblnEnabledState Parameter.
		
		'vblnEnabledState = True or False state.
		
		On Error GoTo ErrLabel
		
		With frmMDI
            ' The File menu stays enabled whatever the argument.
            .mnuFileMenu.Enabled = True
            .mnuCompanyMenu.Enabled = vblnEnabledState
			.mnuEmployee.Enabled = vblnEnabledState
			.mnuReports.Enabled = vblnEnabledState
			.mnuAdminFBI.Enabled = vblnEnabledState
			.mnuCalculator.Enabled = vblnEnabledState
			.mnuAdminMenu.Enabled = vblnEnabledState
			.mnuHelpmnu.Enabled = vblnEnabledState
		End With
		
		EnableAllMDIMenus = True
		
		Exit Function
ErrLabel: 
		Dim lErr As ErrObject
		lErr = Err
		If UCase(lErr.Source) = "NORSAVEL" Then
			lErr.Source = "frmMain.EnableAllMDIMenus"
		End If
		lErr.Raise(Err.Number, lErr.Source, Err.Description)
		lErr = Nothing
	End Function
	
	Private Sub TidyForm()
        'Sets all object variables to the nothing value.

        On Error GoTo ErrLabel

        ' Drops the form's references to its pay, collection and lookup objects. Objects still
        ' referenced elsewhere stay alive.
        mObjPay = Nothing
        mObjPaySaved = Nothing
        mcolPayNIs = Nothing
        mcolPayAdditions = Nothing
        mcolPayDeductions = Nothing
        mcolPayPensionFunds = Nothing
        mcolPayHolidays = Nothing
        mcolEmployeeAEOs = Nothing
        mcolPayAEOs = Nothing
        mdtPayBenefitInKind = Nothing
        mcolEmployeeAdditions = Nothing
        mcolEmployeeDeductions = Nothing
        mcolEmployeePensionFunds = Nothing
        mcolTaxCredits = Nothing
        mcolSearchEmployeesForCompanys = Nothing
        mobjPAYEData = Nothing
        'autoenrol objects
        mcolAutoEnrolHistorys = Nothing

        Exit Sub
ErrLabel:
        Dim lErr As ErrObject
        lErr = Err
        If UCase(lErr.Source) = "NORSAVEL" Then
            lErr.Source = "frmMain.TidyForm"
        End If
        lErr.Raise(Err.Number, lErr.Source, Err.Description)
        lErr = Nothing
    End Sub

	''' <summary>
	''' Needs mObjPay and the current employee to be set. Fields not assigned here keep their
	''' previous values.
	''' </summary>
	Private Function SetDefaultValues() As Boolean
		'Called by the sub populatescreen() when there are no Pay details available.
		'Uses the previous employee record to load details from.
        'Set Salary or Hours
		
		On Error GoTo ErrLabel
        Dim frestr As String

		With mObjPay

            Select Case gobjGlobalData.PayFrequency
                Case 2, 3, 4
                    ' Weekly-type payrolls: salaried staff get Salary as the period pay, and
                    ' hourly staff get hours times rate. For example, 37.5 × 10.00 = 375.00.
                    If gobjGlobalData.CurrentEmployee.Salaried = True Then
                        .BasicHrs = 0
                        .BasicRate = 0
                        .BasicPay = gobjGlobalData.CurrentEmployee.Salary   'Weekly salary is in BasicPay
                    Else
                        .BasicHrs = gobjGlobalData.CurrentEmployee.StdHours
                        .BasicRate = gobjGlobalData.CurrentEmployee.PayRate
                        .BasicPay = .BasicHrs * .BasicRate
                    End If
                ' Monthly pay is the annual salary over 12. For example, 24000 / 12 = 2000. A
                ' frequency outside 1 to 4 leaves the basic pay fields unchanged.
                Case 1
                    .BasicHrs = 0
                    .BasicRate = 0
                    .BasicPay = gobjGlobalData.CurrentEmployee.Salary / 12
            End Select

			.TaxCode = gobjGlobalData.CurrentEmployee.CurTaxCode
			' Defaults start the employee at period 1 on a cumulative basis.
			.CumulativeTaxBasis = True
			.PayDate = DateNotDefined
			.PayWM = 1
			.TaxWM = 1

			' The number of weeks comes from the MDI combo text, not from PayFrequency, so the two
			' must agree. Text other than the four listed leaves NoWksPay unchanged.
			frestr = frmMDI.cboPayFrequency.Text

			Select Case UCase(frestr)
				Case "MONTHLY", "WEEKLY"
					.NoWksPay = 1
                Case "2-WEEKLY"
                    .NoWksPay = 2
                Case "4-WEEKLY"
                    .NoWksPay = 4
			End Select

            .FKLUNICode = gobjGlobalData.CurrentEmployee.FKLUNICode
            .Director = False
            .DirectorDate = DateNotDefined

            'Extended pay
            .P45GP = 0
            .P45Tax = 0
            .BFGP = 0
            .BFTax = 0
            .BFTaxGrs = 0
            .SSPStdDays = gobjGlobalData.CurrentEmployee.SSPQualifyingDays
            .SMP = 0
            .SPP = 0
            .SAP = 0
            .SharedPL = 0
            .SLoanDedn = CDbl(gobjGlobalData.CurrentEmployee.StudentLoan)
            .HolDays = gobjGlobalData.CurrentEmployee.HolsTaken
        End With

        Exit Function
ErrLabel:
        Dim lErr As ErrObject
        lErr = Err
        If UCase(lErr.Source) = "NORSAVEL" Then
            lErr.Source = "frmMain.SetDefaultValues"
        End If
        lErr.Raise(Err.Number, lErr.Source, Err.Description)
        lErr = Nothing
    End Function
	
	''' <summary>
	''' Resets only the tax code and dates on mObjPay. All other pay fields are kept.
	''' </summary>
	Private Function SetCyneTecDefaultValues() As Boolean
		
		On Error GoTo ErrLabel
		
		With mObjPay
			' The tax code is derived from the current tax year, the same source
			' SetCyneTecDefaultEmployee uses for CurTaxCode.
			.TaxCode = GetTaxCode(gobjGlobalData.TaxYear)
			.PayDate = DateNotDefined
			.DirectorDate = DateNotDefined
            .CreationDate = DateNotDefined
		End With
		
		Exit Function
ErrLabel: 
		Dim lErr As ErrObject
		lErr = Err
		If UCase(lErr.Source) = "NORSAVEL" Then
			lErr.Source = "frmMain.SetCyneTecDefaultValues"
		End If
		lErr.Raise(Err.Number, lErr.Source, Err.Description)
		lErr = Nothing
	End Function
	
	Public Function SetCyneTecDefaultEmployee() As Boolean
		'set default employee object for this company, used to set company default records int he no gold record app such as CyneTec or QPay.


        Dim clsTitle As New clsLUTitles
        Dim clsPS As New clsLUPayrollStatuss
        Dim clsPM As New clsLUPaymentMethods
		Dim lblnTitles As Boolean
		Dim llngTitleID As Integer
		Dim lblnStatuses As Boolean
		Dim llngStatusID As Integer
		Dim lblnPayMethods As Boolean
		Dim llngPayMethodID As Integer
		Dim llngDivID As Integer
		Dim llngDeptID As Integer
		Dim llngLocID As Integer
		Dim llngVPDID As Integer

		On Error GoTo ErrLabel

		'do singleton clean
		gobjGlobalData.CurrentEmployee = Nothing
		gobjGlobalData.CurrentEmployee = New clsEmployee
		'and add new

		With gobjGlobalData.CurrentEmployee
            'set all properties as required for central functions to work
            ' .PKEmployee will default to '-1' - to be changed if exisitng record selected.
			.PKEmployee = -1
            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany  'Set when company is selected.
            .FKBankAccount = gobjGlobalData.CurrentCompany.FKBankAccount    'set when bank account selected.
            ' .FKDivision defaults to lowest Division ID.
            If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Division", gobjGlobalData.CurrentCompany.PKCompany, llngDivID) = True Then
                .FKDivision = llngDivID
            End If

            ' .FKDepartment defaults to lowest Department ID.
            If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", gobjGlobalData.CurrentCompany.PKCompany, llngDeptID) = True Then
                .FKDepartment = llngDeptID
            End If

            ' .FKLocation defaults to lowest Location ID.
            If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Location", gobjGlobalData.CurrentCompany.PKCompany, llngLocID) = True Then
                .FKLocation = llngLocID
            End If
			'set title as Mr always in TALMEVIK.
			lblnTitles = SelectLUTitleRecords(clsTitle)
			If IdentifyLUTitleRecord("Mr", clsTitle, llngTitleID) = True Then
				.FKLUTitle = llngTitleID
			End If

			Call PopulateLookupNICode()
            ' Forces the first NI code when nothing is selected, because reading Items.Item with
            ' index -1 throws. The combo must hold at least one item after PopulateLookupNICode,
            ' or setting index 0 throws too.
            If cboNICCode.SelectedIndex = -1 Then
                cboNICCode.SelectedIndex = 0
            End If
            Dim objTempDataItem1 As DataItem
            ' have to get Id for the next line of code in a round about way 'cos Text & ItemData can
            ' result in error calling .Text property if nothing selected (-1).
            objTempDataItem1 = CType(cboNICCode.Items.Item(cboNICCode.SelectedIndex), DataItem)
            .FKLUNICode = objTempDataItem1.ID

            'Set Status as  'Active
            lblnStatuses = SelectLUPayrollStatusRecords(clsPS)
            ' The payroll status is set only when an "Active" entry is found.
            If IdentifyLUPayrollStatusRecord("Active", clsPS, llngStatusID) = True Then
                'Set .FKLUPayrollStatus to index value of active
                .FKLUPayrollStatus = llngStatusID 'Active Status
            End If

            'Set payment method as 'CASH'
            lblnPayMethods = SelectLUPaymentMethodRecords(clsPM)
            ' The payment method is set only when a "Cash" entry is found.
            If IdentifyLUPaymentMethodRecord("Cash", clsPM, llngPayMethodID) = True Then
                'Set .FKLUPaymentMethod to index of Cash Method
                .FKLUPaymentMethod = llngPayMethodID 'Cash
            End If

            ' .FKLUVPDBName defaults to lowest VPD Bank Name ID.
            If gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", gobjGlobalData.CurrentCompany.PKCompany, llngVPDID) = True Then
                .FKLUVPDBName = llngVPDID
            End If

            ' .FKLUPayFrequency set to Company's pay freq.
            .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
            'selected calc type

            Dim objTempDataItem As DataItem
            ' cboCalcType on the MDI form must have a selection here. An index of -1 throws and
            ' sends control to the error handler.
            objTempDataItem = CType(frmMDI.cboCalcType.Items.Item(frmMDI.cboCalcType.SelectedIndex), DataItem)
            .CalculationType = objTempDataItem.ID

            ' .CurTaxCode defaults to tax code for current year.
            .CurTaxCode = GetTaxCode(gobjGlobalData.TaxYear)

            ' .CumulativeTaxBasis defaults to True.
            .CumulativeTaxBasis = True

            ' .DOB defaulted to Not Defined.
            .DOB = DateNotDefined

            ' .JoinDate defaulted to Not Defined.
            .JoinDate = DateNotDefined

            ' .LeaveDate defaulted to Not Defined.
            .LeaveDate = DateNotDefined

            ' .Director defaulted to False.
            .Director = False

            ' .DirectorDate defaulted to Not Defined.
            .DirectorDate = DateNotDefined

            ' .PayDate  defaulted to Not Defined.
            .PayDate = DateNotDefined

            ' .SSPStartDate defaulted to Not Defined.
            .SSPStartDate = DateNotDefined

            ' .LockedDate defaulted to Not Defined.
            .LockedDate = DateNotDefined

            ' .CreationDate defaulted to Not Defined.
            .CreationDate = DateNotDefined

            ' .ModificationDate defaulted to Not Defined.
            .ModificationDate = DateNotDefined

            ' .Notes defaulted to ' ', if a trim is done, this becomes ''.
            .Notes = " "

            ' Set .LastPayStatus to default of calculated run.
            .LastPayStatus = 3

            ''''''''''''''''autoenrol lines
            ' Workers AutoEnrolment
            .JobholderOptOut = DateNotDefined           ' .JobholderOptOut defaulted to Not Defined.
            .OptInEnrolment = DateNotDefined            ' .OptInEnrolment defaulted to Not Defined.
            .WorkerPostponeDate = DateNotDefined        ' .WorkerPostponeDate defaulted to Not Defined.
            .DateEmpLastOptedOut = DateNotDefined       ' .DateEmpLastOptedOut defaulted to Not Defined.
            ' AA-1616 NB Had Cont enrol details so leave default as NULL, as if not and got these details in previous tax year, this wouldn't load if default is todays date.
            .ContractualEnrolment = DateNotDefined      ' .ContractualEnrolment defaulted to Not Defined.
        End With

        ' These lookup objects are released only on the normal path. On an error the handler
        ' re-raises before reaching here.
        clsTitle = Nothing
        clsPS = Nothing
        clsPM = Nothing

        Exit Function

ErrLabel:
        Dim lErr As ErrObject
        lErr = Err
        If UCase(lErr.Source) = "NORSAVEL" Then
            lErr.Source = "frmMain.SetCyneTecDefaultEmployee"
        End If
        lErr.Raise(Err.Number, lErr.Source, Err.Description)
        lErr = Nothing
    End Function
End Class
