Imports System.Math
Imports VELRERIX
Imports DORVAVO.Datasets.Standard
Imports NorteTor
Imports BELDAVO.Common
Imports TelreNia1718
Imports GalneRen1718
Imports NORMEVEX
Imports ADODB
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    Private Function UpdateEmployeeAEO(ByRef vdblDeduction As Double, ByRef vobjEmployeeAEO As clsEmployeeAEO) As Boolean
        'Purpose : Update an Employee Additional Entitlement Outstanding with
        '          its Brought Forward Loan Amount and Deduction if required.
        'Inputs  : vdblDeduction as double
        '          vobjEmployeeAEO as clsEmployeeAEO

        On Error GoTo PROC_ERR

        With vobjEmployeeAEO
            If .LoanAmount > 0 Then   'Loan
                ' Both brought-forward figures at zero means no deduction has been recorded yet,
                ' so the balance starts from the full loan. For example, a loan of 500 and a
                ' deduction of 50 gives 450 and 50; a second 50 gives 400 and 100.
                If .BFLoanAmount = 0 And .BFLoanDeduction = 0 Then  'Hasn't been set so set it up
                    .BFLoanAmount = FormatString((.LoanAmount - vdblDeduction), mstr_CURRENCY_FORMAT)
                Else
                    ' Later deductions come off the running balance, not the original loan.
                    .BFLoanAmount = FormatString((.BFLoanAmount - vdblDeduction), mstr_CURRENCY_FORMAT)
                End If

                .BFLoanDeduction = FormatString((.BFLoanDeduction + vdblDeduction), mstr_CURRENCY_FORMAT)
            End If
        End With

        ' The entity is saved even when LoanAmount is zero or less and nothing above changed it.
        UpdateEmployeeAEO = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAEO", vobjEmployeeAEO)
        Exit Function

PROC_ERR:
        With Err
            ' A source still set to the project default is replaced with the form and method name.
            ' A source set deeper down is kept, so the original origin survives the re-raise.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.UpdateEmployeeAEO"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

	Private Function UpdateEmployeeDeduction(ByVal vdblDeduction As Double, ByRef robjEmployeeAdditionDeduction As clsEmployeeAdditionDeduction) As Boolean
		'Purpose : Update a Employee Addition or Deduction with
		'          its Brought Forward Loan Amount and Deduction if required.
		'Inputs  : vdblDeduction as Double
		'          robjEmployeeAdditionDeduction as clsEmployeeAdditionDeduction

		On Error GoTo PROC_ERR

		With robjEmployeeAdditionDeduction
			' No LoanAmount check here, unlike UpdateEmployeeAEO, so every addition or deduction
			' passed in has its brought-forward figures changed.
			.BFLoanDeduction = FormatString((.BFLoanDeduction + vdblDeduction), mstr_CURRENCY_FORMAT)
			' BFLoanDeduction is already increased at this point, so the "not set up" branch runs
			' only when the earlier total plus this deduction comes to zero. Otherwise the balance
			' is rebuilt from the original loan less all deductions so far. For example, a loan of
			' 500 with 100 already taken and 50 now gives BFLoanDeduction 150 and BFLoanAmount
			' 350.
			If .BFLoanAmount = 0 And .BFLoanDeduction = 0 Then 'Hasn't been set so setup
				.BFLoanAmount = FormatString((.LoanAmount - vdblDeduction), mstr_CURRENCY_FORMAT)
			Else
				.BFLoanAmount = FormatString((.LoanAmount - .BFLoanDeduction), mstr_CURRENCY_FORMAT)
			End If
		End With

		UpdateEmployeeDeduction = gobjVELRERIX.TorteTecUpdateEntity("EmployeeAdditionDeduction", robjEmployeeAdditionDeduction)
		Exit Function

PROC_ERR:
		With Err
			If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.UpdateEmployeeDeduction"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

    Public Function ReturnPayPeriodmonthStartAndEnd(ByRef rdatPayPeriodStart As Date, ByRef rdatPayPeriodEnd As Date, ByVal vstrPayFrequency As String) As Boolean
        'Returns the start and end date of the pay period

        On Error GoTo PROC_ERR

        Dim objCompanyMonths As New clsCompanyMonths

        ' The result reflects only whether the company months were read. The end date is looked up
        ' either way, using the pay object's TaxWM rather than a parameter.
        ReturnPayPeriodmonthStartAndEnd = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths)

        ''''''''''''''''
        'Pay End Date
        ''''''''''''''''
        rdatPayPeriodEnd = objCompanyMonths.Item(mObjPay.TaxWM).MonthEndDate

        ''''''''''''''''
        'Pay Start Date
        ''''''''''''''''
        Select Case vstrPayFrequency
            Case "Monthly"
                ' Monthly start comes from the company month table; the other frequencies count
                ' whole months back from the month end date.
                rdatPayPeriodStart = objCompanyMonths.Item(mObjPay.TaxWM).MonthStartDate
            Case "Quarterly"
                ' For example, an end of 5 July gives a start of 6 April, with one day added
                ' as in the weekly version.
                rdatPayPeriodStart = DateAdd(DateInterval.Day, 1, DateAdd(DateInterval.Month, -3, rdatPayPeriodEnd))
            Case "Half-Yearly"
                rdatPayPeriodStart = DateAdd(DateInterval.Day, 1, DateAdd(DateInterval.Month, -6, rdatPayPeriodEnd))
            Case "Annual"
                rdatPayPeriodStart = DateAdd(DateInterval.Day, 1, DateAdd(DateInterval.Month, -12, rdatPayPeriodEnd))
        End Select

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ReturnPayPeriodmonthStartAndEnd"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Public Function ReturnPayPeriodWeekStartAndEnd(ByVal vstrPayFrequency As String, ByRef rdatPayPeriodStart As Date, ByRef rdatPayPeriodEnd As Date, ByVal lngTaxWm As Integer) As Boolean
        'Comments : Returns the start and end date of the pay period

        On Error GoTo PROC_ERR

        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim intDays As Integer

        With Me

            'Start Date
            Select Case vstrPayFrequency
                Case "Weekly"
                    objCompanyWeeks = New clsCompanyWeeks
                    ReturnPayPeriodWeekStartAndEnd = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks)
                    If Len(.txtPayWeeks.Text) > 0 Then
                        ' With a weeks figure entered, the period covers NoWksPay weeks, not just
                        ' one.
                        intDays = -7 * Pay.NoWksPay
                    Else
                        intDays = -7
                    End If
                    ' A tax week beyond the company's week table returns False and leaves both
                    ' dates unchanged.
                    If lngTaxWm > objCompanyWeeks.Count Then
                        ReturnPayPeriodWeekStartAndEnd = False
                    Else
                        rdatPayPeriodEnd = objCompanyWeeks.Item(lngTaxWm).WeekEndDate
                        ' The start is the end date moved back by whole weeks plus one day, so
                        ' both ends are included. For example, a one-week period ending on the
                        ' 14th starts on the 8th.
                        rdatPayPeriodStart = Date.FromOADate(DateAdd(DateInterval.Day, intDays, rdatPayPeriodEnd).ToOADate + 1)
                    End If

                Case "2-weekly"
                    objCompanyTwoWeeks = New clsCompanyTwoWeeks
                    ReturnPayPeriodWeekStartAndEnd = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeeks)
                    If Len(.txtPayWeeks.Text) > 0 Then
                        If CInt(.txtPayWeeks.Text) > 1 Then
                            intDays = -7 * Pay.NoWksPay
                        Else
                            intDays = -14
                        End If
                    Else
                        intDays = -14
                    End If
                    ' For 2-weekly pay, TaxWM counts weeks, so week 10 maps to two-week period 5.
                    ' A period beyond the table returns False and leaves both dates unchanged.
                    If lngTaxWm / 2 > objCompanyTwoWeeks.Count Then
                        ReturnPayPeriodWeekStartAndEnd = False
                    Else
                        rdatPayPeriodEnd = objCompanyTwoWeeks.Item(lngTaxWm / 2).WeekEndDate
                        rdatPayPeriodStart = Date.FromOADate(DateAdd(DateInterval.Day, intDays, rdatPayPeriodEnd).ToOADate + 1)
                    End If

                Case "4-weekly"
                    objCompanyFourWeeks = New clsCompanyFourWeeks
                    ReturnPayPeriodWeekStartAndEnd = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks)
                    If Len(.txtPayWeeks.Text) > 0 Then
                        If CInt(.txtPayWeeks.Text) > 1 Then
                            intDays = -7 * Pay.NoWksPay
                        Else
                            intDays = -28
                        End If
                    Else
                        intDays = -28
                    End If
                    ' For 4-weekly pay, TaxWM 8 maps to four-week period 2.
                    If lngTaxWm / 4 > objCompanyFourWeeks.Count Then
                        ReturnPayPeriodWeekStartAndEnd = False
                    Else
                        rdatPayPeriodEnd = objCompanyFourWeeks.Item(lngTaxWm / 4).WeekEndDate
                        rdatPayPeriodStart = Date.FromOADate(DateAdd(DateInterval.Day, intDays, rdatPayPeriodEnd).ToOADate + 1)
                    End If
            End Select

        End With

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ReturnPayPeriodWeekStartAndEnd"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    Private Function ReturnStartandEndCalcPeriod(ByVal vdatTaxCreditStartDate As Date, ByVal vdatTaxCreditEndDate As Date, ByVal vdatPayPeriodStart As Date, ByVal vdatPayPeriodEnd As Date, ByRef rdatStartNumberDaysPaid As Date, ByRef rdatEndNumberDaysPaid As Date) As Boolean

        On Error GoTo PROC_ERR

        ' Clips the tax credit dates to the pay period. For example, a credit from 10 April in a 6
        ' April to 5 May period gives 10 April to 5 May.
        If vdatTaxCreditStartDate < vdatPayPeriodStart Then
            rdatStartNumberDaysPaid = vdatPayPeriodStart
        Else
            rdatStartNumberDaysPaid = vdatTaxCreditStartDate
        End If

        If vdatTaxCreditEndDate < vdatPayPeriodEnd Then
            ' 1 January 1800 marks a tax credit with no end date, so it runs to the end of the pay
            ' period.
            If vdatTaxCreditEndDate = #1/1/1800# Then
                rdatEndNumberDaysPaid = vdatPayPeriodEnd
            Else
                rdatEndNumberDaysPaid = vdatTaxCreditEndDate
            End If
        Else
            rdatEndNumberDaysPaid = vdatPayPeriodEnd
        End If

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ReturnStartandEndCalcPeriod"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

	Public Function Reset_Renamed() As Double
		'Resets employee details etc.

		On Error GoTo PROC_ERR

		Dim objDataItem As DataItem
		Dim frmParent As frmMDI
        Dim str_Tax_Year As String

		frmParent = System.Windows.Forms.Application.OpenForms("frmMDI")

        lblFP.Visible = False
		cmdCarryForward.Visible = True
        FinalPayment = False
        BonusArrears = False
		cmdPayAfterLeave.Visible = True
		Calculated = False
		HasBeenCalculated = False
		EmployeeLoaded = False

        ' Reload the collections 
        Call ResetCollections()

		'reset
		mblnTaxRebateDue = False 'Calculate

        ' Reset the switches which deal with the brought forward to do with NI
        Call ResetBFNIFigures()

		If gobjGlobalData.CurrentUser.QPayMode = True Then
		Else
			tvwCompany.Enabled = True
		End If

        Call SetCyneTecDefaultEmployee()

		'Default NICCode
		cboNICCode.SelectedIndex = 0
        NIRefundCode = gobjGlobalData.CurrentEmployee.FKLUNICode

        ' With no frequency selected, the first entry in the list is used.
        If frmParent.cboPayFrequency.SelectedIndex >= 0 Then
            objDataItem = frmParent.cboPayFrequency.Items(frmParent.cboPayFrequency.SelectedIndex)
        Else
            objDataItem = frmParent.cboPayFrequency.Items(0)
        End If

        gobjGlobalData.PayFrequency = objDataItem.ID

		Call PopulatePayObject(qgPayPeriodEnum.qgPayPeriodFirst)

		If gobjGlobalData.CurrentUser.QPayMode = False Then
			gobjGlobalData.LoadedAssistant = False
		End If

        If frmParent.cboTaxYear.Items.Count >= 0 Then
            str_Tax_Year = gobjGlobalData.TaxYear
            ' Tax code and payslip date are filled only outside QPay mode.
            If gobjGlobalData.CurrentUser.QPayMode = False Then
                'Tax year is determined by the year of the
                'pay end date.

                'UPGRADE_WARNING: Couldn't resolve default property of object mObjPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                With mObjPay
                    txtTaxCode.Text = GetTaxCode(gobjGlobalData.TaxYear)
                    'Pay date
                    If txtPayAtWM.Text = "" Then
                        ' With no pay-at period entered, the pay date for period 1 is shown.
                        mecPayslipDate.Text = FormatString(GetPayDate(1), DateFormat())
                    Else
                        mecPayslipDate.Text = FormatString(GetPayDate(CInt(txtPayAtWM.Text)), DateFormat())
                    End If
                End With
            End If
        End If

        cmdPayAfterLeave.Enabled = True
        cmdSearch.Enabled = True

        Call PopulateCalculationControls()
        Populated = True

        ' -1 is the True value returned as a Double.
        Reset_Renamed = -1

        frmParent = Nothing

		Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.Reset"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Gives each pay collection a new, empty object. Anything still holding the old objects keeps
    ''' its old contents.
    ''' </summary>
    Public Function ResetCollections() As Double

        mObjPay = Nothing
        mObjPaySaved = Nothing

        'UPGRADE_NOTE: Object mcolPayNIs may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolPayNIs = Nothing
        'UPGRADE_NOTE: Object mcolPayAdditions may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolPayAdditions = Nothing
        'UPGRADE_NOTE: Object mcolPayDeductions may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolPayDeductions = Nothing
        'UPGRADE_NOTE: Object mcolPayPensionFunds may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        mcolPayPensionFunds = Nothing

        mcolPayAEOs = Nothing

        mdtPayBenefitInKind = Nothing
        mcolPayHolidays = Nothing
        mcolPayAbsences = Nothing
        mcolPaySAPs = Nothing
        mcolPaySMPs = Nothing
        mcolPaySPPs = Nothing
        mcolPayASPPs = Nothing
        mcolPaySharedPLs = Nothing
        mcolPaySicks = Nothing

        'Clear out collection of auto enrolment histories
        mcolAutoEnrolHistorys = Nothing

        mObjPay = New clsPay
        mObjPaySaved = New clsPay
        'UPGRADE_NOTE: Object mcolPayNIs was upgraded to collection expression. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="93DA2F5D-D4C8-4F38-AD2A-1E2F57ED460C"'
        mcolPayNIs = New clsPayNIs
        'UPGRADE_NOTE: Object mcolPayAdditions was upgraded to collection expression. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="93DA2F5D-D4C8-4F38-AD2A-1E2F57ED460C"'
        mcolPayAdditions = New clsPayAdditionDeductions
        'UPGRADE_NOTE: Object mcolPayDeductions was upgraded to collection expression. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="93DA2F5D-D4C8-4F38-AD2A-1E2F57ED460C"'
        mcolPayDeductions = New clsPayAdditionDeductions
        'UPGRADE_NOTE: Object mcolPayPensionFunds was upgraded to collection expression. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="93DA2F5D-D4C8-4F38-AD2A-1E2F57ED460C"'
        mcolPayPensionFunds = New clsPayPensionFunds

        mcolPayAEOs = New clsPayAEOs

        mdtPayBenefitInKind = New dstPayBenefitInKind.tblPayBenefitInKindDataTable
        mcolPayHolidays = New clsPayHolidays
        mcolPayAbsences = New clsPayAbsences
        mcolPaySAPs = New clsPaySAPs
        mcolPaySMPs = New clsPaySMPs
        mcolPaySPPs = New clsPaySPPs
        mcolPayASPPs = New clsPayASPPs
        mcolPaySharedPLs = New clsPaySharedPLs
        mcolPaySicks = New clsPaySicks

        'Create a new collection of auto enrolment histories for the employee
        mcolAutoEnrolHistorys = New clsAutoEnrolHistorys

        ResetCollections = -1
    End Function
	
	Public Function P45Check(ByRef rdblCalculatedTax As Double, ByVal vblnUsePreBudgetTaxRates As Boolean) As Boolean
        'Calls QPaye.dll P45 check calculation. Calculates tax for
        'the period entered by the user.

        On Error GoTo P45Error

        Dim objPAYEX As New BELDAVO.PAYEX
        Dim lngPayDate As Integer

        'May determine pre budget paybill date (see below)
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyWeeks As clsCompanyWeeks

        'try to calculate the Tax
        P45Check = True


        With objPAYEX
            .PIN = "<PAYE_LIBRARY_PIN>"
            .TaxYear = CShort(CInt(LeftString(frmMDI.cboTaxYear.Text, 4)))
            .TaxCode = txtP45CheckTaxCode.Text
            .PayFreq = LeftString(frmMDI.cboPayFrequency.Text, 1)
            ' Non-numeric text in these boxes raises a conversion error, which goes to P45Error
            ' and is passed back to the caller.
            .BasicPay = CDec(CDbl(txtP45CheckTaxableGross.Text))
            .TaxWM = CShort(CInt(txtP45CheckTaxWM.Text))

            ' Pre-budget rates are picked by giving the library an early day in the year instead
            ' of the real pay date.
            If vblnUsePreBudgetTaxRates Then
                If .TaxYear = 2008 And .PayFreq = "M" And .TaxWM = 6 Then
                    'Workround for February tax year, when possibility of having January, None and Deemed Payment months
                    .PayDate = 100
                Else
                    .PayDate = 1
                End If
            Else
                'Need to set it
                Select Case .PayFreq
                    Case "M"
                        'Need to get the pay date from the COMPANYMONTH table
                        objCompanyMonths = New clsCompanyMonths
                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths) Then
                            'boost on epoch day count
                            lngPayDate = objCompanyMonths.Item(.TaxWM).PayDate.ToOADate - CDate(("06" & DateSeparator() & "04" & DateSeparator() & LeftString(frmMDI.cboTaxYear.Text, 4))).ToOADate + 1
                        End If

                    Case "W"
                        'Need to get the pay date from the COMPANYWEEK table
                        objCompanyWeeks = New clsCompanyWeeks
                        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyWeeks) Then
                            'boost on epoch day count
                            lngPayDate = objCompanyWeeks.Item(.TaxWM).PayDate.ToOADate - CDate(("06" & DateSeparator() & "04" & DateSeparator() & LeftString(frmMDI.cboTaxYear.Text, 4))).ToOADate + 1
                        End If
                End Select

                ' Only "M" and "W" frequencies set lngPayDate, so every other frequency passes 0
                ' here.
                .PayDate = lngPayDate
            End If

            'pin,year,tax code,pay period freq,basic pay,pay date, pay wm(calender month)
            .Tax()

            ' A library error is shown to the user and reported as zero tax with a False result.
            ' It is not raised as an exception.
            If .PAYErr <> 0 Then
                Call DisplayPAYEDLLErrorMessage(.PAYErr)

                'error trapping
                rdblCalculatedTax = 0
                P45Check = False
            Else
                rdblCalculatedTax = CDbl(.TaxTP)
            End If
        End With

Cleanup:
        'UPGRADE_NOTE: Object objPAYEX may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objPAYEX = Nothing

        Exit Function

        'PROBLEMS
P45Error:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.P45Check"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function ResetP45Check() As Boolean

        On Error GoTo PROC_ERR

        txtP45CheckTaxCode.Text = ""
        txtP45CheckTaxWM.Text = ""
        txtP45CheckTaxableGross.Text = ""
        txtP45CheckTaxPaid.Text = ""
        lblP45CheckCalculated.Text = ""

        ShowControlColourTextBox(txtP45CheckTaxCode, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtP45CheckTaxWM, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourControl(chkP45CheckUsePreBudgetTaxRates, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtP45CheckTaxableGross, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourTextBox(txtP45CheckTaxPaid, qgControlTypeEnum.qgControlTypeEdit)
        ShowControlColourControl(lblP45CheckCalculated, qgControlTypeEnum.qgControlTypedisplay)
        cmdPrintP45.Enabled = False
        cmdP45Next.Visible = False
        cmdP45Calculate.Visible = True
        txtP45CheckTaxCode.Focus()

        ' Enter now runs the calculation; printing stays off until a new result exists.
        AcceptButton = cmdP45Calculate

        ResetP45Check = True

        Exit Function

PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ResetP45Check"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

	Public Function CarryForward() As Boolean
		'Purpose :Carries forward to the next pay period.

		On Error GoTo PROC_ERR
        Dim intPayFrequencies As Integer
        Dim intMaxPeriods As Integer

		mblnCarryForwardClicked = True

        'EPOCH: need epoch day for carry forward date
        Dim dtCarryForwardDate As Date
        ' Today's date is read once, before the pay figures change.
        dtCarryForwardDate = Today() 

        Select Case gobjGlobalData.PayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
                intPayFrequencies = 1
                intMaxPeriods = 53

            Case qgPayFrequencyEnum.qgPayFrequencyTwoWeekly
                intPayFrequencies = 2
                intMaxPeriods = 54

            Case qgPayFrequencyEnum.qgPayFrequencyFourWeekly
                intPayFrequencies = 4
                intMaxPeriods = 56


            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                intPayFrequencies = 1
                intMaxPeriods = mint_RTI_UNPAID

            Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
                intPayFrequencies = 3
                intMaxPeriods = mint_RTI_UNPAID

            Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                intPayFrequencies = 6
                intMaxPeriods = mint_RTI_UNPAID

            Case qgPayFrequencyEnum.qgPayFrequencyAnnual
                intPayFrequencies = mint_RTI_UNPAID
                intMaxPeriods = mint_RTI_UNPAID
        End Select

        ' No need to increment the pay and tax wm as this is the last period
        If mObjPay.PayWM = intMaxPeriods Then

            DisplayWarningMessage("This is the last pay period in the Tax Year")

        Else     ' Carry forward pay and tax wm .
            With mObjPay
                ' For example, 2-weekly pay at periods 10 and 10 moves to 12 and 12.
                .PayWM = .PayWM + intPayFrequencies
                .TaxWM = .TaxWM + intPayFrequencies


                ' Keeps PayWM from falling behind TaxWM after the step.
                If .TaxWM > .PayWM Then
                    .PayWM = .TaxWM
                End If

                ' Monthly also uses a step of 1, so it too sets NoWksPay to 1.
                If intPayFrequencies = 1 Or intPayFrequencies = 2 Or intPayFrequencies = 4 Then
                    .NoWksPay = intPayFrequencies
                End If

                If gobjGlobalData.CurrentConfiguration.UseSystemDate = True Then
                    ' Formatting and parsing back drops the time part of today's date.
                    .PayDate = CDate(FormatString(dtCarryForwardDate, "dd/MM/yyyy"))
                Else   'PayDate should be the end of the pay week/month/period
                    'UPGRADE_WARNING: Couldn't resolve default property of object mObjPay. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .PayDate = GetPayDate(.TaxWM)
                End If
            End With

            'Reset the period loan  figures
            AssignBFValues(mObjPay.PKPay)

            If mObjPay.DirectorsNIApplied Then
                gobjGlobalData.CurrentEmployee.ApplyDirectorNIRules = True
            End If

            'Refresh the screen
            Populated = False
            Call PopulateCalculationControls()
            Populated = True

        End If
        'An attempt to solve the skipping problem if these are not set.

        Populated = False
		mblnCarryForward = True
        If gobjGlobalData.CurrentUser.QPayMode = True And gobjGlobalData.MultiPeriodCalc = False Then
            txtBasicHours.Focus()
        End If
        CarryForward = True
ExitProc:
		mblnCarryForwardClicked = False
		Exit Function
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CarryForward"
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function
	
	Public Function EmployeeOperationAllowed() As Boolean
		'Purpose: Returns false if selected node is not an employee

		On Error GoTo PROC_ERR
        Dim lngEmployeeNumber As Integer


		'If COMPANY has been set and there are choices, exit

        If gobjGlobalData.CurrentCompany.SuppressTreeView Then
            EmployeeOperationAllowed = True
            Exit Function
        End If

		' Only tree nodes whose key starts with "Emp" are employees.
		If LeftString(SelectedTreeViewNode, 3) = "Emp" Then
			Dim objEmployees As VELRERIX.clsEmployees

			objEmployees = New VELRERIX.clsEmployees
			EmployeeOperationAllowed = gobjVELRERIX.TorteTecSelectEntity("Employee", tvwCompany.SelectedNode.Tag, objEmployees)
			' Only the first matching employee is used. If none is found the result is still True
			' and CurrentEmployee is unchanged.
			If objEmployees.Count > 0 Then
				gobjGlobalData.CurrentEmployee = objEmployees.Item(1)
			End If
			EmployeeOperationAllowed = True
		Else
			EmployeeOperationAllowed = False
			Exit Function
		End If

		Exit Function
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.EmployeeOperationAllowed"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
