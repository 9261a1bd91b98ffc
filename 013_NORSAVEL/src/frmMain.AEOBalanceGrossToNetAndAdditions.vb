' Works out gross-to-net payslip figures: attachment-of-earnings deductions with their protected
' earnings and carried-forward deficits, capped by loan balances; basic pay defaults and
' reductions for statutory pay; a holiday pay addition during paysheet processing; and a new
' salary exchange addition record. Data is read through gobjVELRERIX and gobjGlobalData and
' written to the form's text boxes, to ByRef parameters or to the pay collections. AdjustForAEOCFs
' runs CalculateDecBalance before any carried-forward deficit is added. PopulateGrossToNet falls
' back to SetUpBasicPay when no reduction applies. Each method traps errors with On Error GoTo;
' some re-raise them and others display them.
Imports VELRERIX
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain
Imports BELDAVO
Imports TelreNia1718

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an order's protected earnings and deduction through ByRef parameters, plus the
    ''' carried-forward PER amount when a deficit is carried. The deduction starts as LoanDeduction
    ''' and is capped by CalculateDecBalance. It may then have the latest CF deficit added. For
    ''' order types other than the three named DEO/DEA descriptions, it is finally capped at the
    ''' loan still outstanding. Returns True on success; errors go back to the caller.
    ''' </summary>
    Private Function AdjustForAEOCFs(ByRef rdblProtectedEarnings As Double, ByRef rdblDeduction As Double, ByVal vobjEmployeeAEO As clsEmployeeAEO, ByVal vblnCFDeficit As Boolean, ByRef robjPayAEO As clsPayAEO, ByVal vlngPayFreqMultiplier As Integer, ByVal vstrAEODescription As String, ByVal vdblAttachmentEarnings As Double, ByRef rdblCFPERAmount As Double) As Boolean

        Dim dblProtectedEarnings As Double  'holds calculated protected earnings
        Dim dblDeduction As Double      'holds calculated deduction amount
        Dim objEndOfYearPayAEO As clsEndOfYearPayAEOs
        Dim blnEndOfYear As Boolean

        Dim objPayAEOs As clsPayAEOs

        On Error GoTo AdjustForAEOCFs_Error

        ' Rounding through FormatString with the currency format keeps the starting deduction at
        ' two decimal places, so later comparisons and additions work at pay precision.
        dblDeduction = FormatString(vobjEmployeeAEO.LoanDeduction, mstr_CURRENCY_FORMAT)

        'deduction is the loan taken
        CalculateDecBalance(vobjEmployeeAEO.LoanAmount, robjPayAEO.BFLoanAmount, robjPayAEO.BFLoanDeduction, dblDeduction)

        ' For these two order types ProtectedEarnings is a percentage of attachable earnings, e.g.
        ' 1000.00 at 60 gives 600.00. For all other types it is an amount divided by the
        ' pay-frequency multiplier, e.g. 4000 over 4 gives 1000.00.
        If vstrAEODescription = "DEO 2012 - Child Maintenance Payments" Or _
        vstrAEODescription = "DEA - Fixed Value" Then
            dblProtectedEarnings = vdblAttachmentEarnings * vobjEmployeeAEO.ProtectedEarnings / 100
        Else
            dblProtectedEarnings = vobjEmployeeAEO.ProtectedEarnings / vlngPayFreqMultiplier
        End If

        ' Without a carried-forward deficit the calculated figures are returned as they are. With
        ' one, the end-of-year record and the pay history for this order decide which
        ' carried-forward values are used.
        If vblnCFDeficit Then

            objEndOfYearPayAEO = New clsEndOfYearPayAEOs
            ' blnEndOfYear records whether an end-of-year pay record exists for this order. The
            ' filled collection is what AdjustAEOByEndOfYearPayAEO works from.
            If gobjVELRERIX.TorteTecSelectEntityByFK("EndOfYearPayAEO", _
                             "EmployeeAEO", vobjEmployeeAEO.PKEmployeeAEO, objEndOfYearPayAEO, "") Then
                blnEndOfYear = True
            End If

            objPayAEOs = New clsPayAEOs
            If gobjVELRERIX.TorteTecSelectPayAEOSForEmployeeAEO(vobjEmployeeAEO.PKEmployeeAEO, objPayAEOs) Then

                ' When the last pay is in one of these three statuses, there are three cases. A
                ' history of exactly one record plus an end-of-year record defers to
                ' AdjustAEOByEndOfYearPayAEO. A longer history takes its CF values from the item
                ' before the last. Otherwise the plain figures are returned. In any other status
                ' the last item supplies the CF values.
                If gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusOpened Or _
                gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusPaymentError Or _
                gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusZeroNetPayWithTaxableBenefits Then

                    If blnEndOfYear And objPayAEOs.Count = 1 Then

                        Me.AdjustAEOByEndOfYearPayAEO(vobjEmployeeAEO, objEndOfYearPayAEO, vlngPayFreqMultiplier, dblDeduction, rdblProtectedEarnings, rdblDeduction, dblProtectedEarnings)

                    Else

                        If objPayAEOs.Count > 1 Then

                            ' Example: a calculated deduction of 80.00 with a CF deficit of 25.00
                            ' on that record returns a deduction of 105.00.
                            rdblCFPERAmount = FormatString(objPayAEOs(objPayAEOs.Count - 1).CFPERAmount, mstr_CURRENCY_FORMAT)
                            rdblProtectedEarnings = FormatString(dblProtectedEarnings, mstr_CURRENCY_FORMAT)
                            rdblDeduction = FormatString(dblDeduction + objPayAEOs(objPayAEOs.Count - 1).CFDeficitAmount, mstr_CURRENCY_FORMAT)

                        Else

                            rdblProtectedEarnings = FormatString(dblProtectedEarnings, mstr_CURRENCY_FORMAT)
                            rdblDeduction = FormatString(dblDeduction, mstr_CURRENCY_FORMAT)

                        End If



                    End If


                Else

                    rdblCFPERAmount = FormatString(objPayAEOs(objPayAEOs.Count).CFPERAmount, mstr_CURRENCY_FORMAT)
                    rdblProtectedEarnings = FormatString(dblProtectedEarnings, mstr_CURRENCY_FORMAT)
                    rdblDeduction = FormatString(dblDeduction + objPayAEOs(objPayAEOs.Count).CFDeficitAmount, mstr_CURRENCY_FORMAT)

                End If

            Else

                ' With no pay history for the order, an end-of-year record supplies the
                ' carried-forward figures if there is one; otherwise the plain calculated values
                ' are returned.
                If blnEndOfYear Then

                    Me.AdjustAEOByEndOfYearPayAEO(vobjEmployeeAEO, objEndOfYearPayAEO, vlngPayFreqMultiplier, dblDeduction, rdblProtectedEarnings, rdblDeduction, dblProtectedEarnings)



                Else
                    rdblProtectedEarnings = FormatString(dblProtectedEarnings, mstr_CURRENCY_FORMAT)
                    rdblDeduction = FormatString(dblDeduction, mstr_CURRENCY_FORMAT)
                End If


            End If

        Else

            rdblProtectedEarnings = FormatString(dblProtectedEarnings, mstr_CURRENCY_FORMAT)
            rdblDeduction = FormatString(dblDeduction, mstr_CURRENCY_FORMAT)

        End If

        ' The three listed order types keep their deduction as calculated. Every other type with a
        ' non-zero loan amount is limited to what remains of the loan. Example: a loan of 500.00
        ' with 450.00 already deducted cuts an 80.00 deduction to 50.00.
        If vstrAEODescription = "DEO 1993 or 2003 - Deduction from Earnings Order" Or _
        vstrAEODescription = "DEO 2012 - Child Maintenance Payments" Or _
        vstrAEODescription = "DEA - Fixed Value" Then
        Else

            If vobjEmployeeAEO.LoanAmount <> 0 Then
                If rdblDeduction > FormatString(vobjEmployeeAEO.LoanAmount - robjPayAEO.BFLoanDeduction, mstr_CURRENCY_FORMAT) Then
                    rdblDeduction = FormatString(vobjEmployeeAEO.LoanAmount - robjPayAEO.BFLoanDeduction, mstr_CURRENCY_FORMAT)
                End If
            End If
        End If

        Return True

' Reached only on a runtime error. The Source is replaced with this method's name only while it
' still reads "NORSAVEL", so a source set deeper in the call chain is kept. The error is then
' raised again to the caller.
AdjustForAEOCFs_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.AdjustForAEOCFs"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Caps rdblDeductionTaken at the brought-forward balance when the loan amount is positive;
    ''' otherwise the deduction is left unchanged. Returns True unless an error is raised.
    ''' </summary>
    Private Function CalculateDecBalance(ByVal dblLoanAmount As Double, _
ByVal vdblBFLoanAmount As Double, ByVal vdblBFLoanDeduction As Double, ByRef rdblDeductionTaken As Double) As Boolean
        ' Limits the deduction taken on a deduction from earnings order to the balance brought forward.
        ' Parameters:   dblLoanAmount               The Net Loan Amount for the AEO
        '               vdblBFLoanAmount            The loan amount brought forward
        '               vdblBFLoanDeduction         The loan deduction brought forward
        '               rdblDeductionTaken          The deduction taken on this Payroll
        Dim dblCumLoanDeduction As Double   ' holds cumulative loan deduction
        Dim dblDeduction As Double          ' holds deduction for this pay run
        Dim dblNetDeduction As Double

        On Error GoTo CalculateDecBalance_Error

        If dblLoanAmount > 0 Then

            dblDeduction = FormatString(rdblDeductionTaken, mstr_CURRENCY_FORMAT)

            dblCumLoanDeduction = FormatString(vdblBFLoanAmount, mstr_CURRENCY_FORMAT)

            ' When both brought-forward figures are zero there is no history, so the balance is
            ' taken to be the deduction itself. The net then comes out as zero and the deduction
            ' is not capped.
            If dblCumLoanDeduction = 0 And vdblBFLoanDeduction = 0 Then
                dblCumLoanDeduction = FormatString(rdblDeductionTaken, mstr_CURRENCY_FORMAT)
            End If

            'Work out loan balance rather than loan amount
            dblNetDeduction = FormatString(dblCumLoanDeduction - dblDeduction, mstr_CURRENCY_FORMAT)

            ' A negative net means this period would take more than the balance left. Example:
            ' 50.00 brought forward against an 80.00 deduction gives -30.00, so the deduction is
            ' cut to 50.00.
            If dblNetDeduction < 0 Then
                rdblDeductionTaken = FormatString(dblCumLoanDeduction, mstr_CURRENCY_FORMAT)

            End If

        End If

        Return True

CalculateDecBalance_Error:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CalculateDecBalance"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Checks whether the PAYE calculator lacks post-budget rates while the period being calculated
    ''' needs them, and asks the user whether to continue. Returns False only when the user answers
    ''' No.
    ''' </summary>
    Private Function TestPAYEDLLVersion(ByVal vobjPAYEX As PAYEX) As Boolean

        Dim blnNewFunctionality As Boolean
        Dim strMessage As String
        ' Static, so the flag keeps its value across calls: once the user chooses to continue,
        ' later calls skip the check for as long as the application runs. Answering No leaves it
        ' False, so the question is asked again next time.
        Static sblnPAYEMessageGiven As Boolean

        On Error GoTo TestPAYEDLLVersion_Err

        TestPAYEDLLVersion = True

        If Not sblnPAYEMessageGiven Then

            'Check here is the current PAYE.dll is post or pre budget
            With vobjPAYEX
                blnNewFunctionality = False
                'the dll may be pre budget for the first tax year in the list
                If frmMDI.cboTaxYear.SelectedIndex = 0 Then
                    'and week 24 or month 6
                    'will have to make sure the dll is post budget
                    If InStr(1, "W24", .PayFreq) > 0 Then
                        ' When the PayFreq value is found within "W24", the week threshold of 20
                        ' applies; otherwise the threshold is 3. Example: TaxWM 21 passes 20, so
                        ' post-budget rates are needed.
                        If .TaxWM > 20 Then
                            blnNewFunctionality = True
                        End If
                    Else
                        If .TaxWM > 3 Then
                            blnNewFunctionality = True
                        End If
                    End If

                    ' The prompt appears only for the first tax year in frmMDI's list, and only
                    ' when the period needs post-budget rates but PostBudgetVersion is False.
                    If Not .PostBudgetVersion And blnNewFunctionality Then

                        strMessage = "This version of the software uses pre budget rates on this calculation." & vbNewLine & vbNewLine & "Please upgrade to the latest version." & vbNewLine & vbNewLine & "Do you wish to continue with the calculation ?"

                        If MsgBox(strMessage, MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle) = MsgBoxResult.No Then
                            TestPAYEDLLVersion = False
                        Else
                            sblnPAYEMessageGiven = True
                        End If
                    End If
                End If
            End With

        End If

        Exit Function

TestPAYEDLLVersion_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.TestPAYEDLLVersion"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Adds this payment's days times the day rate to the cumulative value already entitled. Shows
    ''' an information message when the total passes the award value. Returns True either way, so it
    ''' informs the user but never blocks the payment.
    ''' </summary>
    Private Function IsAwardValueExceeded(ByVal vlngFKTaxCredit As Integer, ByVal vlngNumDays As Integer, ByVal vdblDayRate As Double, ByVal vdblAwardValue As Double) As Boolean

        Dim objPayTaxCredits As New clsPayTaxCredits
        Dim dblLastValueToDate As Double
        Dim dblValueOfSlot As Double
        Dim strMessage As String

        On Error GoTo IsAwardValueExceeded_Err

        ' Retrieve PayTaxCredit record for the TaxCredit claimed, in order to get
        ' cumulative value entitled (by last Payroll).
        If gobjVELRERIX.TorteTecSelectEntityByFK("PayTaxCredit", "TaxCredit", vlngFKTaxCredit, objPayTaxCredits, "") Then
            ' The last item in the collection holds the latest cumulative figure. With no records
            ' the value stays 0, so only this payment is compared with the award.
            dblLastValueToDate = objPayTaxCredits(objPayTaxCredits.Count).CFValueToDate
        End If

        ' Work out the total value entitled to a Payroll for this number of days:
        dblValueOfSlot = vlngNumDays * vdblDayRate

        ' Example: 300.00 to date plus 10 days at 25.00 gives 550.00, which exceeds an award of
        ' 500.00 and shows the message.
        If dblLastValueToDate + dblValueOfSlot > vdblAwardValue Then
            strMessage = "This payment will exceed the Tax Credit award value."
            DisplayInformationMessage(strMessage)
        End If

        Return True

IsAwardValueExceeded_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.IsAwardValueExceeded"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    Private Function EnablecboSearchComparison() As Boolean

        On Error GoTo EnablecboSearchComparison_Err

        cboSearchComparison.Enabled = True

        Exit Function

EnablecboSearchComparison_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.EnablecboSearchComparison"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Run after a tax year change. A tax code box that still holds the code GetTaxCode gives for
    ''' vstrCurrentTaxYear is switched to the code for the global tax year, so codes typed by the
    ''' user are kept. It also rechecks the P45 week/month, shows or hides the NI holiday controls
    ''' and recalculates the payslip date.
    ''' </summary>
    Public Function YearChangedReset(ByVal vstrCurrentTaxYear As String) As Boolean

        Dim objFrmMain As frmMain
        Dim fc As FormCollection
        Dim strNewTaxCode As String


        On Error GoTo YearChangedReset_Err

        With mObjPay
            strNewTaxCode = GetTaxCode(vstrCurrentTaxYear)

            If txtTaxCode.Text = strNewTaxCode Then
                txtTaxCode.Text = GetTaxCode(gobjGlobalData.TaxYear)
            End If

            If txtP45CheckTaxCode.Text = strNewTaxCode Then
                txtP45CheckTaxCode.Text = GetTaxCode(gobjGlobalData.TaxYear)
            End If

            ' The open main form is found by name in Application.OpenForms and its P45 tax
            ' week/month Leave handler is called directly, so that handler's checks run again for
            ' the new year.
            fc = Application.OpenForms

            objFrmMain = fc.Item(mstr_MODULE_NAME)

            objFrmMain.txtP45CheckTaxWM_Leave(txtP45CheckTaxWM, New System.EventArgs())

            ' The first four characters of the tax year are read as its starting year. A year
            ' starting in 2005 or later hides the NI holiday controls; 2004 or earlier shows them.
            If CInt(LeftString(gobjGlobalData.TaxYear, 4)) > 2004 Then
                Me.chkNIHoliday.Visible = False
                Me.lblNIHoliday.Visible = False
            Else
                Me.chkNIHoliday.Visible = True
                Me.lblNIHoliday.Visible = True
            End If

            ' The payslip date follows the pay's week or month. It is copied onto the pay object
            ' only outside QPay mode, and only when the text parses as a date.
            mecPayslipDate.Text = FormatString(GetPayDate(mObjPay.PayWM), DateFormat())
            If Not gobjGlobalData.CurrentUser.QPayMode Then
                If Not mObjPay Is Nothing And IsDate(mecPayslipDate.Text) Then
                    mObjPay.PayDate = CDate(mecPayslipDate.Text)
                End If
            End If
        End With

        Return True

YearChangedReset_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.YearChangedReset"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

    ''' <summary>
    ''' Fills the basic pay, hours and rate boxes. If any statutory pay is present in the pay
    ''' collections or amounts, BasicPayAdjustment chooses how basic pay is set: reduced by those
    ''' amounts, zeroed, or left at the employee defaults. Without statutory pay the defaults are
    ''' used. Errors are displayed rather than raised.
    ''' </summary>
    Public Function PopulateGrossToNet() As Boolean

        On Error GoTo PopulateGrossToNet_Err

        ' Always populate the basic pay fields 
        ' when creating a new credit payslip (all items are deducted 
        ' from the basic pay)
        If mcolPaySAPs.Count > 0 _
        Or mcolPaySMPs.Count > 0 _
        Or mcolPaySPPs.Count > 0 _
        Or mcolPayASPPs.Count > 0 _
                Or mcolPaySharedPLs.Count > 0 _
                 Or mcolPaySicks.Count > 0 _
        Or mObjPay.SAP > 0 _
        Or mObjPay.SMP > 0 _
        Or mObjPay.SPP > 0 _
                Or mObjPay.SSP > 0 Then

            Select Case BasicPayAdjustment
                Case qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentReduceBasicPay

                    ' Phase 4 - add shared PL to grossToNet (when Qpay add mode)

                    ' Sick Pay Changes - add SAP to Gross to Net too
                    ' Ensure that if QPay mode, the right should be equal to the left,
                    ' otherwise if does not work if there is basic pay for that month.
                    If gobjGlobalData.CurrentUser.QPayMode Then
                        ' In QPay mode the pay's basic amount is first reset to the standard basic
                        ' pay, so the reduction below starts from the full figure.
                        mObjPay.BasicPay = ReturnStandardBasicPay()
                    End If

                    ' Example: basic 2000.00 with SSP 300.00 and SMP 500.00 leaves 1200.00. When
                    ' statutory pay equals or exceeds basic pay, pay, hours and rate are all
                    ' zeroed instead of going negative.
                    If (mObjPay.BasicPay - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SSP + mObjPay.SharedPL)) > 0 Then

                        txtBasicPay.Text = FormatString(mObjPay.BasicPay - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SharedPL + mObjPay.SSP), mstr_CURRENCY_FORMAT)
                    Else
                        txtBasicPay.Text = "0.00"
                        txtBasicHours.Text = "0.00"
                        txtBasicRate.Text = "0.00"
                    End If

                Case qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentZeroiseBasicPay

                    txtBasicPay.Text = "0.00"
                    txtBasicHours.Text = "0.00"
                    txtBasicRate.Text = "0.00"

                ' With no adjustment, the employee's default basic figures are shown even though
                ' statutory pay is present.
                Case qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentNoAdjustment

                    ' set default values for salary value, hours and rate
                    Call SetUpBasicPay()

            End Select

        Else

            ' set default values for salary value, hours and rate
            Call SetUpBasicPay()

        End If

        Return True

PopulateGrossToNet_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PopulateGrossToNet"
            End If
            DisplayErrorMessage(Err)
        End With
        Exit Function

    End Function


    ''' <summary>
    ''' Loads the employee's default basic pay into the form. For weekly, monthly and four-weekly
    ''' payrolls, a salaried employee gets the salary with zero hours and rate. Anyone else gets
    ''' standard hours times pay rate. Any other frequency apart from none leaves the salary in the
    ''' pay box and does not touch hours and rate.
    ''' </summary>
    Public Function SetUpBasicPay() As Boolean

        Dim objEmployee As clsEmployee

        On Error GoTo SetUpBasicPay_Err

        objEmployee = gobjGlobalData.CurrentEmployee

        ' set default basic pay value 
        txtBasicPay.Text = FormatString(objEmployee.Salary, mstr_CURRENCY_FORMAT)

        ' set hours and rate accordingly
        ' use the Salaried property to decide if calculation of basic hours
        ' and pay rate is needed (if employee is or not salaried)
        Select Case gobjGlobalData.PayFrequency
            Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyMonthly, GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly
                ' If employee is salaried
                If objEmployee.Salaried = True Then
                    ' do not populate hours and rate
                    txtBasicHours.Text = "0.00"
                    txtBasicRate.Text = "0.00"

                    ' populate salary for the selected frequency (based on employee annual salary)
                    txtBasicPay.Text = FormatString(objEmployee.Salary, mstr_CURRENCY_FORMAT)
                Else
                    ' calculate hours and rate
                    txtBasicHours.Text = FormatString(objEmployee.StdHours, mstr_CURRENCY_FORMAT)
                    ' The rate is kept to four decimal places, while hours and pay use the
                    ' currency format. Example: 37.5 hours at 12.0000 gives basic pay of 450.00.
                    txtBasicRate.Text = FormatString(objEmployee.PayRate, "###################0.0000")
                    txtBasicPay.Text = FormatString(objEmployee.StdHours * objEmployee.PayRate, mstr_CURRENCY_FORMAT)
                End If

            Case GalneRen.Payroll.Enums.PayFrequency.PayFrequencyNone

                txtBasicHours.Text = "0.00"
                ' With no pay frequency, hours and rate are zeroed and basic pay becomes a twelfth
                ' of the salary, e.g. 30000.00 gives 2500.00.
                txtBasicRate.Text = FormatString(0, "###################0.0000")
                ' basic pay is set to annual basic pay divided by 12
                txtBasicPay.Text = FormatString(objEmployee.Salary / 12, mstr_CURRENCY_FORMAT)

        End Select
        objEmployee = Nothing
        Exit Function

SetUpBasicPay_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetUpBasicPay"
            End If
            DisplayErrorMessage(Err)
        End With
        Exit Function

    End Function

    ''' <summary>
    ''' Adds a pay addition for the holiday pay credits taken during paysheet processing, but only
    ''' when holiday accrual release is not allowed. It is skipped when no credits are taken, when
    ''' the company's additions cannot be read, or when none of them is marked HolidayPay. Errors
    ''' are displayed, not raised.
    ''' </summary>
    Public Function AddHolidayAddition() As Boolean

        Dim objAdditionDeductions As clsAdditionDeductions
        Dim objAdditionDeduction As New clsAdditionDeduction
        Dim objPayAdditionDeduction As clsPayAdditionDeduction
        Dim blnHolidayAdditionExists As Boolean

        On Error GoTo AddHolidayAddition_Err

        blnHolidayAdditionExists = True

        ' Check to see if this is a Bulk Process
        ' i.e. Paysheets are being processed

        If PayHolidays.Count > 0 And gobjGlobalData.BulkProcess And Not gobjGlobalData.CurrentCompany.AllowHolAccRelease Then

            ' Check if any Holiday is being taken
            ' count of PayHolidays always = 1 during a Paysheet Process
            ' and holds data of the Paysheet only
            If PayHolidays(1).HolidayPayCreditsTaken > 0 Then

                blnHolidayAdditionExists = False

                ' Check if there is a Holiday Pay Deduction
                objAdditionDeductions = New clsAdditionDeductions

                If gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objAdditionDeductions) Then

                    ' The loop variable is declared outside the loop, so after Exit For it still
                    ' refers to the matching holiday pay addition. Its key and analysis codes are
                    ' copied into the new pay addition below.
                    For Each objAdditionDeduction In objAdditionDeductions.CollectionObj
                        With objAdditionDeduction

                            If .HolidayPay = True Then
                                blnHolidayAdditionExists = True
                                Exit For
                            End If
                        End With
                    Next

                End If

                If blnHolidayAdditionExists Then
                    ' Add a Holiday Pay Addition
                    objPayAdditionDeduction = PayAdditions.Add("")

                    With objPayAdditionDeduction

                        .PKPayAdditionDeduction = -1
                        .FKAdditionDeduction = objAdditionDeduction.PKAdditionDeduction

                        ' When no bank account or payment method is chosen, the form's bank or
                        ' payment method details are cleared before the zero keys are copied onto
                        ' the addition.
                        If gobjGlobalData.FKBankAccount = 0 Then
                            SetBankDetailstoBlank()
                        End If
                        If gobjGlobalData.FKLUPaymentMethod = 0 Then
                            SetPaymentMethodtoBlank()
                        End If
                        .FKBankAccount = gobjGlobalData.FKBankAccount
                        .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod

                        .FKPay = Pay.PKPay
                        .Hours = False
                        .NumberOfHours = 0
                        .Rate = "0.0000"
                        ' The amount is the holiday credits taken. GrossedUpAmount is set equal to
                        ' it, and the loan balances start at zero.
                        .Amount = mcolPayHolidays(1).HolidayPayCreditsTaken
                        .GrossedUpAmount = .Amount
                        .BFLoanAmount = 0
                        .BFLoanDeduction = 0
                        .FKCustomer = objAdditionDeduction.FKCustomer
                        .FKBillingRate = objAdditionDeduction.FKBillingRate
                        .FKDepartment = objAdditionDeduction.FKDepartment
                        .FKGeneralLedger = objAdditionDeduction.FKGeneralLedger

                    End With

                End If

            End If

        End If

        Return True

AddHolidayAddition_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.AddHolidayAddition"
            End If
            DisplayErrorMessage(Err)
        End With
        Exit Function

    End Function



    ' Method to insert the Salary Exchange Addition if the company
    ' does not already have one
    ' vstrPensionName is the salary exchange pension name
    Public Function InsertSalaryExchangeAddition(ByVal vstrPensionName As String, _
                                                 ByVal vblnAddSalaryExchangePension As Boolean, _
                                                 ByRef rlngPKJustInserted As Long, _
                                                 ByVal vlngFKCustomer As Long, _
                                                 ByVal vlngFKBillingRate As Long, _
                                                 ByVal vlngFKDepartment As Long, _
                                                 ByVal vlngFKGeneralLedger As Long) As Boolean

        Dim objAdditionDeduction As New clsAdditionDeduction
        Dim objGeneralLedgers As clsGeneralLedgers
        Dim lngFKRecord As Integer

        On Error GoTo InsertSalaryExchangeAddition_Err

        With objAdditionDeduction

            .FKCompany = gobjGlobalData.CurrentCompany.PKCompany

            ' Select the Salary Exchange nominal code GL record
            objGeneralLedgers = New clsGeneralLedgers

            SelectGLRecords(objGeneralLedgers)

            ' Each of the four lookups fills lngFKRecord with the key that
            ' TorteTecSelectPrimaryKeyNone returns for the company's GeneralLedger, BillingRate,
            ' Customer or Department table. The same variable is reused for each lookup in turn.
            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", gobjGlobalData.CurrentCompany.PKCompany, lngFKRecord)
            .FKGeneralLedger = lngFKRecord
            vlngFKGeneralLedger = lngFKRecord

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("BillingRate", gobjGlobalData.CurrentCompany.PKCompany, lngFKRecord)
            .FKBillingRate = lngFKRecord
            vlngFKBillingRate = lngFKRecord

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Customer", gobjGlobalData.CurrentCompany.PKCompany, lngFKRecord)
            .FKCustomer = lngFKRecord
            vlngFKCustomer = lngFKRecord

            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", gobjGlobalData.CurrentCompany.PKCompany, lngFKRecord)
            .FKDepartment = lngFKRecord
            vlngFKDepartment = lngFKRecord

            .Description = vstrPensionName

            ' The short code becomes "Sal Ex", or "Sal Ex AVC" when vblnAddSalaryExchangePension
            ' is set.
            .ShortDesc = "Sal Ex"
            If vblnAddSalaryExchangePension Then
                ' append AVC to the short description code
                .ShortDesc = .ShortDesc & " AVC"
            End If
            ' The addition counts toward tax, NIC, qualifying and attachable earnings. It does not
            ' count toward pension or holiday pay, is not grossed up and cannot be modified.
            .Addition = True
            .Tax = True
            .NIC = True
            .Pension = False
            .QualifyingEarnings = True

            .AttachableEarnings = True
            .HolidayPay = False
            .HolidayCredits = False
            .Holiday = False
            .GrossUp = False
            .Multiplier = 0
            .OptionalRate = 0
            .ReducingBalance = False
            .Modifiable = False
            ' Individual additions/deductions are not displayed on the paysheet
            .Display = False
            .PayslipPriority = 0
            .LockedBy = ""
            ' The lock and modification dates take DateNotDefined as their unset value, while
            ' CreationDate takes the current time.
            .LockedDate = modGeneric.DateNotDefined()
            .CreationDate = Now()
            .ModificationDate = DateNotDefined()
            .SalaryExchange = True

            ' The insert's result becomes the return value, and the new record's key is passed
            ' back in rlngPKJustInserted. Errors are raised again to the caller.
            InsertSalaryExchangeAddition = gobjVELRERIX.TorteTecInsertEntity("additiondeduction", objAdditionDeduction, rlngPKJustInserted)

        End With
        objAdditionDeduction = Nothing

        Exit Function

InsertSalaryExchangeAddition_Err:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.InsertSalaryExchangeAddition"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

End Class
