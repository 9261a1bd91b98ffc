Option Strict Off
Option Explicit On

Imports VELRERIX.clsBaseBL
Imports VELRERIX.modPAYEConnector
Imports BELDAVO
Imports System.IO
Imports GalneRen.Generic
Imports GalneRen.Generic.Enumerations
Imports VELRERIX.modTALMEVIKEvents

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns True only when the employee should be enrolled this period and the last AE fund in
    ''' mcolEmployeePensionFunds does not end inside the window after DBPasingEnd. Eligibility is
    ''' settled in two passes over the period dates, the opt-in and contractual flags, and the form
    ''' field mblnOptinNow.
    ''' </summary>
    Private Function AutoEnrolPension(ByVal vlngPayFrequency As Long, ByVal vdtmCurrentPeriodStartDate As Date,
            ByVal vdtmCurrentPeriodEndDate As Date,
            ByVal vblnPostpone As Boolean, ByVal vblnOptInNow As Boolean, ByVal vblnContractualEnrolment As Boolean,
            ByVal vblnEJThisPeriod As Boolean) As Boolean

        Dim lblnPensionScheme As Boolean

        ' First pass: the employee qualifies when an opt-in assessment date is set and has been
        ' reached, when a postponement has ended, when no postponement applies, or when they opt
        ' in now.
        lblnPensionScheme = False
        Dim lobjEmployeePensionFund As VELRERIX.clsEmployeePensionFund
        lobjEmployeePensionFund = New VELRERIX.clsEmployeePensionFund

        '<EhHeader>
        On Error GoTo AutoEnrolPension_Err
        '</EhHeader>

        If CDate2Julian(vdtmCurrentPeriodStartDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.AssessAfterOptIn) And gobjGlobalData.CurrentEmployee.AssessAfterOptIn > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
            lblnPensionScheme = True
        ElseIf CDate2Julian(vdtmCurrentPeriodEndDate) > CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) And gobjGlobalData.CurrentEmployee.WorkerPostponeDate > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE Or Not vblnPostpone Then
            lblnPensionScheme = True
        ElseIf vblnOptInNow Then
            lblnPensionScheme = True
        Else
            lblnPensionScheme = False
        End If

        ' Second pass: a retiree or an employee whose EJ was triggered during a qualifying pension
        ' is excluded unless they opt in. The EJ case also needs contractual enrolment and Reenrol
        ' to be off.
        If IsEmployeeARetiree(gobjGlobalData.CurrentEmployee, mObjPay.PayDate) And vblnOptInNow = False Then
            lblnPensionScheme = False
        ElseIf gobjGlobalData.CurrentEmployee.EJTriggeredDuringQualifyingPension And Not vblnOptInNow And Not vblnContractualEnrolment And Not Reenrol Then
            lblnPensionScheme = False
        ElseIf (gobjGlobalData.CurrentEmployee.AECategory = 3 Or vblnEJThisPeriod) And lblnPensionScheme = True Then '70035
            lblnPensionScheme = True
        Else
            ' Reaching this Else discards the first pass's result, so qualifying now depends only
            ' on the form-level opt-in flag or a reached contractual enrolment date.
            If mblnOptinNow = True Then '70052
                lblnPensionScheme = True
            Else
                ' #1/1/1800# marks an unset ContractualEnrolment. If the period ends on or after a
                ' set date, the employee qualifies.
                If (CDate2Julian(vdtmCurrentPeriodEndDate) >= CDate2Julian(gobjGlobalData.CurrentEmployee.ContractualEnrolment) And gobjGlobalData.CurrentEmployee.ContractualEnrolment <> #1/1/1800#) Then
                    lblnPensionScheme = True
                Else
                    ' An explicit opt-in is refused for AECategory 1 with a message. Every other
                    ' case that reaches this point is simply not enrolled.
                    If vblnOptInNow = True And gobjGlobalData.CurrentEmployee.AECategory = 1 Then
                        lblnPensionScheme = False
                        DisplayInformationMessage("Employee not opted in because they are an entitled worker." & vbNewLine & vbNewLine & "If you do wish to provide this employee with a pension scheme then please set up an occupational scheme.")
                    Else
                        lblnPensionScheme = False
                    End If
                End If
            End If
        End If


        ' Each AE fund overwrites the result, so the last one in the collection decides. With no
        ' AE fund, the function is never assigned and returns False.
        If lblnPensionScheme = True Then
            For Each lobjEmployeePensionFund In Me.mcolEmployeePensionFunds.CollectionObj
                If lobjEmployeePensionFund.AEPension Then
                    ' Both bounds are exclusive. A fund ending 2.5 years after DBPasingEnd gives
                    ' False, while one ending exactly 2 or 3 years after gives True.
                    If CDate2Julian(lobjEmployeePensionFund.PensionEndDate) > CDate2Julian(DateAdd(DateInterval.Year, 2, gobjGlobalData.CurrentCompany.DBPasingEnd)) And CDate2Julian(lobjEmployeePensionFund.PensionEndDate) < CDate2Julian(DateAdd(DateInterval.Year, 3, gobjGlobalData.CurrentCompany.DBPasingEnd)) Then
                        AutoEnrolPension = False
                    Else
                        AutoEnrolPension = True
                    End If
                End If
            Next
        Else
            AutoEnrolPension = False
        End If


        '<EhFooter>
        Exit Function

AutoEnrolPension_Err:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.AutoEnrolPension"
        DisplayErrorMessage(Err)

        '</EhFooter>
    End Function

    ''' <summary>
    ''' Walks back from vdtmDate one day at a time until it reaches a Sunday and returns that Sunday
    ''' through rdtmSunday. A Wednesday, for example, steps back three days.
    ''' </summary>
    Private Function ReturnSundayInWeek(ByVal vdtmDate As Date, ByRef rdtmSunday As Date) As Boolean

        Dim ldtmDate As Date
        ReturnSundayInWeek = False

        '<EhHeader>
        On Error GoTo ReturnSundayInWeek_Err
        '</EhHeader>

        ldtmDate = vdtmDate

        ' A date that is already Sunday is returned unchanged, but the function result stays False
        ' because only the loop sets it to True.
        If ldtmDate.DayOfWeek = System.DayOfWeek.Sunday Then
            rdtmSunday = ldtmDate
        Else
            ' The loop runs at most six times, since one of any seven consecutive days is a
            ' Sunday.
            Do Until ReturnSundayInWeek = True
                ldtmDate = DateAdd(DateInterval.Day, -1, ldtmDate)
                If ldtmDate.DayOfWeek = System.DayOfWeek.Sunday Then
                    rdtmSunday = ldtmDate
                    ReturnSundayInWeek = True
                End If
            Loop
        End If

        '<EhFooter>
        Exit Function

ReturnSundayInWeek_Err:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.ReturnSundayInWeek"
        DisplayErrorMessage(Err)

        '</EhFooter>
    End Function

    ''' <summary>
    ''' Makes the pay's holiday addition carry HolidayPayCreditsTaken from the first pay holiday,
    ''' either by updating a matching addition or by adding a new one. It returns True unless an
    ''' error occurs, and does nothing when there are no pay holidays.
    ''' </summary>
    Private Function SavePayHolidayAddition() As Boolean

        '<EhHeader>
        On Error GoTo SavePayHolidayAddition_Err
        '</EhHeader>

        Dim lblnResult As Boolean
        Dim llngAdditionDeduction As Integer
        Dim lblnMaintainHoliday As Boolean


        lblnResult = True

        If mcolPayHolidays.Count > 0 Then
            ' ReturnHolidayAddition reports through lblnResult and llngAdditionDeduction, so the
            ' flag is preset to False before each call.
            lblnResult = False
            ReturnHolidayAddition(False, lblnResult, llngAdditionDeduction)
            ' The holiday addition is inserted only for CalculationType 2 with non-zero credits.
            ' It is skipped when the company extension's ShowRetainedHolidayPay is set.
            If lblnResult = False And mcolPayHolidays.Item(1).HolidayPayCreditsTaken <> 0 Then
                If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                    Dim lobjCompanyExtensions As VELRERIX.clsCompanyExtensions = New VELRERIX.clsCompanyExtensions()
                    If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "company", gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyExtensions, "") Then
                        lblnMaintainHoliday = lobjCompanyExtensions(1).ShowRetainedHolidayPay
                    End If

                    ' CalculationType is already known to be 2 here, so only lblnMaintainHoliday
                    ' decides whether InsertHolidayAddition runs.
                    If gobjGlobalData.CurrentCompany.CalculationType = 2 And lblnMaintainHoliday Then
                        ' do nothing
                    Else
                        InsertHolidayAddition(False)
                    End If
                    ' The lookup is repeated so that llngAdditionDeduction reflects any addition
                    ' that was just inserted.
                    ReturnHolidayAddition(False, lblnResult, llngAdditionDeduction)
                End If
            End If

            Dim lobjPayAdditionDeduction As VELRERIX.clsPayAdditionDeduction
            For Each lobjPayAdditionDeduction In mcolPayAdditions.CollectionObj
                ' When a pay addition already uses this addition type, its amount is overwritten
                ' and lblnResult is cleared, so no second row is created below.
                If lobjPayAdditionDeduction.FKAdditionDeduction = llngAdditionDeduction Then
                    lobjPayAdditionDeduction.Amount = Me.mcolPayHolidays.Item(1).HolidayPayCreditsTaken
                    lblnResult = False
                End If
            Next
            ' When CalculationType is 2, no new row is added even if lblnResult is still True.
            If lblnResult = True And gobjGlobalData.CurrentCompany.CalculationType = 2 Then
            ElseIf lblnResult = True Then
                ' The new addition gets PKPayAdditionDeduction -1, uses the global bank account
                ' and payment method, and has its grossed-up amount equal to the credits taken.
                With mcolPayAdditions.Add("")
                    .PKPayAdditionDeduction = -1
                    .FKAdditionDeduction = llngAdditionDeduction
                    .FKBankAccount = gobjGlobalData.FKBankaccount
                    .FKLUPaymentMethod = gobjGlobalData.FKLUPaymentMethod
                    .FKPay = Me.mObjPay.PKPay
                    .Hours = False
                    .NumberOfHours = 0
                    .Rate = "0.0000"
                    .Amount = Me.mcolPayHolidays.Item(1).HolidayPayCreditsTaken
                    .GrossedUpAmount = .Amount
                    .BFLoanAmount = 0
                    .BFLoanDeduction = 0
                    .FKCustomer = GetNoneCustomerRecord()
                    .FKBillingRate = GetNoneBillingRateRecord()
                    .FKDepartment = -1
                    .FKGeneralLedger = -1
                End With


            End If

        End If

        SavePayHolidayAddition = True

        '<EhFooter>
        Exit Function

SavePayHolidayAddition_Err:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.SavePayHolidayAddition"
        DisplayErrorMessage(Err)

        '</EhFooter>
    End Function

    ''' <summary>
    ''' Opens the registration dialog from the records-remaining label once the licence has lapsed,
    ''' then refreshes the remaining count.
    ''' </summary>
    Private Sub lblRecordsRemaining_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblRecordsRemaining.Click

        Dim lfrm_Registration As frmRegistration

        '<EhHeader>
        Try
            '</EhHeader>

            Dim ldtmDate As Date

            ldtmDate = Today

            ' Year and month are compared separately. With expiry in month 6, a click in month 7
            ' of the same or a later year opens the form, while month 6 or earlier does not.
            If Year(ldtmDate) >= Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Month(ldtmDate) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                lfrm_Registration = New frmRegistration()
                lfrm_Registration.CalledFromMainForm = True
                lfrm_Registration.ShowDialog()
                PopulateRecordsRemaining()
            End If

            '<EhFooter>
        Catch excep As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
        Finally
            lfrm_Registration = Nothing
        End Try
        '</EhFooter>
    End Sub

    ''' <summary>
    ''' Performs the action that EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity set up. The
    ''' button text selects the P32 report, and otherwise cmdRTI.Tag selects between the EPS
    ''' selection dialog and a direct EPS submission.
    ''' </summary>
    Private Sub cmdRTI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRTI.Click
        Dim lobjRTIPayFrequency As VELRERIX.clsLUPayFrequencys
        Dim lobjEmployees As VELRERIX.clsEmployees
        Dim lintPeriodOfInactivty As Integer
        Dim llngPayFrequency, llngMonthlyPayFrequencyFK As Integer
        Dim lblnSuccess As Boolean

        Try
            lblnSuccess = False

            If cmdRTI.Text = "Run P32 Report" Then
                RunP32ReportWithSilentOption(False)
            Else
                gobjGlobalData.TimeStamp = Today
                ' The presence of this local directory switches submissions to the test endpoint
                ' with FBITest set. Otherwise the configured live RTI URL is used.
                If IO.Directory.Exists("C:\TALMEVIK Developer") Then
                    gobjGlobalData.FBITest = True
                    gobjGlobalData.TestWebsite = "https://test-transaction-engine.tax.service.gov.uk/submission"
                Else
                    gobjGlobalData.TestWebsite = gobjGlobalData.RTILiveURL
                    gobjGlobalData.FBITest = False
                End If
                ' A Tag of 0 is the period-of-inactivity case, which opens frmEPSSelection modally
                ' over frmMDI.
                If cmdRTI.Tag = 0 Then
                    Dim lfrmEPSSelection As frmEPSSelection
                    lfrmEPSSelection = New frmEPSSelection()
                    lfrmEPSSelection.ShowDialog(frmMDI)
                    lfrmEPSSelection = Nothing
                Else
                    lobjEmployees = New VELRERIX.clsEmployees()
                    lobjRTIPayFrequency = New VELRERIX.clsLUPayFrequencys()
                    If SelectLUPayFrequencyRecords(lobjRTIPayFrequency) Then
                        IdentifyLUPayFrequencyRecord("Monthly", lobjRTIPayFrequency, llngMonthlyPayFrequencyFK)
                    End If
                    ' A non-zero Tag holds the period count from SubmitEPS and is passed as both
                    ' period arguments of the EPS submission, which uses the Monthly pay frequency
                    ' key.
                    lintPeriodOfInactivty = CInt(cmdRTI.Tag)
                    'this code is for submitting EPS
                    SubmitRTIDocument(qgRTISubmissionTypeEnum.qgEPS, gobjGlobalData.CurrentCompany, llngMonthlyPayFrequencyFK, lintPeriodOfInactivty, lintPeriodOfInactivty, False, False, lobjEmployees, llngPayFrequency, True, False, lblnSuccess, False, -1)
                End If
                cmdRTI.Visible = False
            End If

            '<EhFooter>
        Catch excep As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain." & System.Reflection.MethodBase.GetCurrentMethod().Name
            DisplayErrorMessage(Err)
        Finally
            lobjEmployees = Nothing
            lobjRTIPayFrequency = Nothing
            ' The button state is recalculated in every case, including after an error, so the
            ' warning matches what still needs doing.
            EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity()
        End Try
        '</EhFooter>
    End Sub


    ''' <summary>
    ''' Hides the RTI warning and button, then shows them again for the first pending action in this
    ''' order: a P32 report, an EPS, then a period-of-inactivity EPS. Nothing is shown while the
    ''' calculation or results frame is visible, except on the first call. Returns True unless an
    ''' error occurs.
    ''' </summary>
    Private Function EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity() As Boolean

        Dim lintPeriodOfIncatvity As Integer
        Dim ldtmToday As Date
        Dim strYear As String = ""

        '<EhHeader>
        On Error GoTo EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity_Err
        '</EhHeader>

        lblWarning.Visible = False
        cmdRTI.Visible = False

        ldtmToday = Today
        If (fraCalculations.Visible = False And fraResults.Visible = False) Or mblnFirstTime Then
            If RunP32Report() Then
                lblWarning.Visible = True
                cmdRTI.Visible = True
                lblWarning.Text = "The HMRC Remittance report (P32) needs to be run for this company"
                cmdRTI.Text = "Run P32 Report"
            ElseIf SubmitEPS(lintPeriodOfIncatvity) And CDate2Julian(gobjGlobalData.CurrentCompany.LastDateOfReportedInactivity) < CDate2Julian(ldtmToday) Then
                lblWarning.Visible = True
                cmdRTI.Visible = True
                cmdRTI.Tag = lintPeriodOfIncatvity
                lblWarning.Text = "The Employer Payment Summary (EPS) needs to be submitted for this company"
                cmdRTI.Text = "Submit EPS"
            Else
                ' The first four characters of TaxYear are taken as a year and converted back to
                ' text to build the threshold date.
                strYear = CInt(gobjGlobalData.TaxYear.Substring(0, 4))
                If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
                    If gobjGlobalData.CurrentCompany.RTIEnabled Then
                        ' CDate parses "06/05/" plus that year using the current culture. Both the
                        ' configuration and the company must have RTI enabled before inactivity is
                        ' checked.
                        If PeriodOfInactivity() And Today >= CDate("06/05/" & strYear) Then
                            ' The inactivity EPS is offered only while CessationDate still holds
                            ' #1/1/1800#, the same placeholder tested for ContractualEnrolment.
                            ' Its Tag of 0 sends cmdRTI_Click to the selection dialog.
                            If gobjGlobalData.CurrentCompany.CessationDate = #1/1/1800# Then
                                lblWarning.Visible = True
                                cmdRTI.Visible = True
                                cmdRTI.Tag = 0
                                lblWarning.Text = "A 'Period of inactivty' EPS needs to be submitted for this company"
                                cmdRTI.Text = "Submit EPS"
                            End If
                        End If
                    End If
                End If
            End If
        End If

        EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity = True

        '<EhFooter>
        Exit Function

EnableRunP32ReportOrSubmitEPSorPeriodOfInactivity_Err:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.EnableRunP32ReportOrSubmitEPS"
        DisplayErrorMessage(Err)


        '</EhFooter>
    End Function

    ''' <summary>
    ''' Copies relief-at-source pension values from the PAYEX calculation onto the first pay pension
    ''' fund that is AE but not the main pension. Refunds, net pay arrangement funds and all other
    ''' funds are left unchanged.
    ''' </summary>
    Private Function CalculateReliefAtSource(ByRef robjPAYEX As PAYEX, ByVal vblnRefund As Boolean) As Boolean

        Dim lblnNetPayAgreementPen3 As Boolean

        '<EhHeader>
        On Error GoTo CalculateReliefAtSource_Err
        '</EhHeader>

        Dim lobjPensionFunds As VELRERIX.clsPensionFunds
        Dim ldblAvcvalueDifferent As Double
        Dim lobjAEPensionFund As Object

        ldblAvcvalueDifferent = 0
        If mcolPayPensionFunds.Count > 0 Then
            For Each lobjAEPensionFund In mcolPayPensionFunds.CollectionObj
                ' NetPayArrangement is read from that fund's PensionFund record. If the lookup
                ' fails, the flag stays False and the fund is treated as relief at source.
                If lobjAEPensionFund.MainPension = False And lobjAEPensionFund.AEPension = True Then
                    lobjPensionFunds = New VELRERIX.clsPensionFunds()
                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lobjAEPensionFund.FKPensionFund, lobjPensionFunds) Then
                        lblnNetPayAgreementPen3 = lobjPensionFunds(1).NetPayArrangement
                    End If
                End If
                'adding Employee Pension PAYEx variable value
                With robjPAYEX
                    If lobjAEPensionFund.MainPension = False And lobjAEPensionFund.AEPension = True And (vblnRefund = False) Then
                        If lblnNetPayAgreementPen3 = False Then
                            ' Values pass through Format$ with mstr_CURRENCY_FORMAT, so they are
                            ' rounded to the currency format before being stored.
                            lobjAEPensionFund.GovPenContribution = Format$(.EePens3GovPenContribution, mstr_CURRENCY_FORMAT)
                            lobjAEPensionFund.MPEE = Format$(.EePens3, mstr_CURRENCY_FORMAT)
                            ' The AVC government contribution is added to the pension
                            ' contribution. For example, 10.00 plus 2.50 stores 12.50 in
                            ' GovPenContribution.
                            ldblAvcvalueDifferent = Format$(.AVCGovPenContribution, mstr_CURRENCY_FORMAT)
                            lobjAEPensionFund.EmpAVCValue = Format$(.EePens4, mstr_CURRENCY_FORMAT)
                            lobjAEPensionFund.GovPenContribution = Format$(lobjAEPensionFund.GovPenContribution + ldblAvcvalueDifferent, mstr_CURRENCY_FORMAT)
                        End If
                    End If
                End With
                ' The loop stops after the first AE pay pension fund, so only that fund is
                ' processed.
                If lobjAEPensionFund.MainPension = False And lobjAEPensionFund.AEPension = True Then
                    Exit For
                End If
            Next
        End If

        CalculateReliefAtSource = True

        '<EhFooter>
        Exit Function

CalculateReliefAtSource_Err:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CalculateReliefAtSource"
        DisplayErrorMessage(Err)

        '</EhFooter>
    End Function


    ''' <summary>
    ''' Finds the company's default AE pension fund and returns it through robjPensionFundQE. It
    ''' then sets the scheme type on the employee's first AE fund, saves it, and adds a matching pay
    ''' pension fund whose pensionable pay is the qualifying earnings. Returns True unless an error
    ''' occurs.
    ''' </summary>
    Private Function AddAEPensionToPayPension(ByRef robjPensionFundQE As VELRERIX.clsPensionFund, ByRef rblnAEPensionfound As Boolean,
                                              ByVal vlngPKLUPensionSchemeTypeA As Long, ByVal vlngPKLUPensionSchemeTypeB As Long,
                                              ByVal vlngPKLUPensionSchemeTypeH As Long,
                                              ByRef rblnNetPayAgreementPen3 As Boolean, ByVal vdblQualifyingEarnings As Double) As Boolean

        '<EhHeader>
        On Error GoTo AddAEPenstionToPayPension_Err
        '</EhHeader>
        Dim lblnFound As Boolean
        Dim lobjPensionFundQE As VELRERIX.clsPensionFund
        Dim lobjEmployeePensionFundQE As Object
        Dim lobjPayPensionFund As VELRERIX.clsPayPensionFund
        Dim lblnOk As Boolean
        Dim lobjpensionfunds As VELRERIX.clsPensionFunds
        lblnFound = False


        ' When the employee has no pension fund collection, the first default fund is kept. In
        ' that case the employee-fund step below is skipped and only robjPensionFundQE is filled.
        If mcolEmployeePensionFunds Is Nothing = True Then

            lobjpensionfunds = New VELRERIX.clsPensionFunds()
            If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjpensionfunds) Then

                For Each lobjPensionFundQE In lobjpensionfunds.CollectionObj
                    If lobjPensionFundQE.DefaultAEPension Then
                        lblnFound = True
                        robjPensionFundQE = lobjPensionFundQE
                        Exit For
                    End If

                Next
            End If
        Else
            lobjpensionfunds = New VELRERIX.clsPensionFunds()
            If gobjVELRERIX.TorteTecSelectPensionFundsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjpensionfunds) Then

                ' The loop does not exit here, so if several company funds are flagged
                ' DefaultAEPension, the last one is returned.
                For Each lobjPensionFundQE In lobjpensionfunds.CollectionObj
                    If lobjPensionFundQE.DefaultAEPension Then
                        lblnFound = True
                        robjPensionFundQE = lobjPensionFundQE
                    End If

                Next
            End If

        End If


        ' rblnAEPensionfound and rblnNetPayAgreementPen3 are only ever set to True, so when no AE
        ' employee fund exists they keep the caller's values.
        If lblnFound = True AndAlso Not mcolEmployeePensionFunds Is Nothing Then
            For Each lobjEmployeePensionFundQE In Me.mcolEmployeePensionFunds.CollectionObj
                If lobjEmployeePensionFundQE.AEPension = True Then
                    rblnAEPensionfound = True
                    ' ECONSCONSelection 2 takes scheme type A. Otherwise a net pay arrangement
                    ' takes type B and raises the net pay flag, and everything else takes type H.
                    If robjPensionFundQE.ECONSCONSelection = 2 Then
                        lobjEmployeePensionFundQE.FKLUPensionSchemeType = vlngPKLUPensionSchemeTypeA

                    ElseIf robjPensionFundQE.NetPayArrangement Then
                        rblnNetPayAgreementPen3 = True
                        lobjEmployeePensionFundQE.FKLUPensionSchemeType = vlngPKLUPensionSchemeTypeB
                    Else
                        lobjEmployeePensionFundQE.FKLUPensionSchemeType = vlngPKLUPensionSchemeTypeH
                    End If
                    ' A zero fund key is filled from the default fund, so the saved record and the
                    ' copied pay pension fund both point at it.
                    If lobjEmployeePensionFundQE.fkPensionFund = 0 Then
                        lobjEmployeePensionFundQE.fkPensionFund = robjPensionFundQE.PKPensionFund
                    End If

                    lblnOk = gobjVELRERIX.TorteTecUpdateEntity("EmployeePensionFund", lobjEmployeePensionFundQE)
                    gobjGlobalData.CurrentEmployee.ActiveAEPension = True
                    ' The pay pension fund is created only after the employee fund is saved and
                    ' ActiveAEPension is set, and it copies the updated employee fund.
                    lobjPayPensionFund = Me.mcolPayPensionFunds.Add("")
                    CopyEmpPensionFundToPayPensionFund(lobjPayPensionFund, lobjEmployeePensionFundQE)
                    lobjPayPensionFund.EePensionablePay = vdblQualifyingEarnings

                    ' A SendAndUpdate portal status is moved to Sent before the employee record is
                    ' saved.
                    If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate Then
                        gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent
                    End If
                    lblnOk = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                    Exit For
                End If
            Next
        End If


        AddAEPensionToPayPension = True

        '<EhFooter>
        Exit Function

AddAEPenstionToPayPension_Err:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.AddAEPensionToPayPension"
        DisplayErrorMessage(Err)


        '</EhFooter>
    End Function


End Class
