' Works out auto-enrolment postponement and pay inputs for the employee held in gobjGlobalData.
' SetEJPostponementDate compares the current and previous pay reference periods with the
' employee's postponement dates, company settings and auto-enrolment history. When a new eligible
' jobholder postponement is due, it hands off to modMain.ReturnPostponementDate.
' SetUserEnteredPayProperties copies the form and frmMDI controls into the shared mObjPay object
' and adjusts basic pay for statutory payments. RateLessThanNMW and the pensionable pay helpers
' work on values passed in and on flags in gobjGlobalData. Every routine re-raises errors to its
' caller, labelled with its own name as the source.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports NORSAVEL.modMain
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modGeneric
Imports System.Data.OleDb
Imports System.ServiceProcess
Imports System.Security.Permissions
Imports Microsoft.Office.Interop
Imports System.Linq

Partial Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Decides whether the eligible jobholder postponement must be recalculated for the period from
    ''' vdtmPayReferenceStartDate to vdtmPayReferenceEndDate, using the previous period's start as
    ''' the lower bound of each test. Dates are mostly compared as Julian values through
    ''' CDate2Julian. Returns True on every path that finishes; an error is raised to the caller
    ''' rather than returned as False.
    ''' </summary>
    Public Function SetEJPostponementDate(ByVal vlngPayFrequency As Long, ByVal vdtmPayReferenceStartDate As Date, ByVal vdtmPayReferenceEndDate As Date, ByVal vdtmPreviousPayReferenceStartDate As Date, ByVal vdtmPreviousPayReferenceEndDate As Date) As Boolean

        'Purpose: Function will set the Eligible Job Holder Postponement
        'Date for the employee that can be used as a basis for staging
        'purposes

        Dim lintCount As Integer
        ' True while this period ends before WorkerPostponeDate; it is narrowed again further
        ' down.
        Dim lblnHasBeenAssessed As Boolean = False
        ' Set by any of three separate tests below; once True, a new postponement date is worked
        ' out.
        Dim lblnDoCalc As Boolean = False
        ' Becomes True only when the latest history entry is an opt-in type and no opt-out or
        ' worker assessment is found anywhere in the history.
        Dim lblnHasBeenPostponed As Boolean = False
        Dim lclsAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys

        On Error GoTo PROC_ERR

        If CDate2Julian(vdtmPayReferenceEndDate) < CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) Then
            lblnHasBeenAssessed = True
        Else
            lblnHasBeenAssessed = False
        End If

        'Has the employee  rejoined since being opted out?
        If gobjGlobalData.CurrentEmployee.EJPostponementDate < vdtmPreviousPayReferenceStartDate Then
            lclsAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
            If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), lclsAutoEnrolHistorys, "") Then
                ' The entry at index Count is taken as the latest; only Opt_In or
                ' EnrolmentOccurredAfterOptIn there sets the flag.
                If lclsAutoEnrolHistorys(lclsAutoEnrolHistorys.Count).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.Opt_In Or lclsAutoEnrolHistorys(lclsAutoEnrolHistorys.Count).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn Then
                    lblnHasBeenPostponed = True
                    ' Scans the whole history from newest to oldest without stopping, so a
                    ' matching entry at any position clears the flag again.
                    For lintCount = lclsAutoEnrolHistorys.Count To 1 Step -1
                        If lclsAutoEnrolHistorys(lintCount).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment Or lclsAutoEnrolHistorys(lintCount).AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsWorker Then
                            lblnHasBeenPostponed = False
                        End If
                    Next
                End If
            End If
        End If

        If lblnHasBeenAssessed Then
            ' Keeps the assessed flag only if the period also ends before EJPostponementDate, so
            ' both postponement dates must fall after the period end.
            If CDate2Julian(vdtmPayReferenceEndDate) < CDate2Julian(gobjGlobalData.CurrentEmployee.EJPostponementDate) Then
                lblnHasBeenAssessed = True
            Else
                lblnHasBeenAssessed = False
            End If
        End If

        ' Without postponement on staging, a duty start before this period's start clears the
        ' assessed flag. A duty start on or after the start and on or before the end, or after the
        ' end, leaves the flag as it was.
        If Not gobjGlobalData.CurrentCompany.PostponeAssessonStaging Then
            If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <= CDate2Julian(vdtmPayReferenceEndDate) Then
                If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) < CDate2Julian(vdtmPayReferenceStartDate) Then
                    lblnHasBeenAssessed = False
                End If
            End If
        End If


        ' With postponement on staging, a recalculation is needed when WorkerPostponeDate falls
        ' after the previous period's start and before this period's start. The fixed 1899 value
        ' tested below is excluded.
        If (gobjGlobalData.CurrentCompany.PostponeAssessonStaging) Then
            If CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) < CDate2Julian(vdtmPayReferenceStartDate) Then
                If gobjGlobalData.CurrentEmployee.WorkerPostponeDate <> New Date(1899, 1, 1) Then
                    If CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) > CDate2Julian(vdtmPreviousPayReferenceStartDate) Then
                        lblnDoCalc = True 'Assessment is postponed until the pay period they become an EJ Hld
                    End If
                End If
            End If
        End If

        ' Recalculates when EJPostponementDate is after the previous period's start and on or
        ' before this one's. Example with Julian values: previous start 100 and current start 130.
        ' A date of 115 or 130 passes, while 100 fails the strict lower bound.
        If (gobjGlobalData.CurrentCompany.EnableEJPostponement) Then
            If CDate2Julian(gobjGlobalData.CurrentEmployee.EJPostponementDate) <= CDate2Julian(vdtmPayReferenceStartDate) Then
                If CDate2Julian(gobjGlobalData.CurrentEmployee.EJPostponementDate) > CDate2Julian(vdtmPreviousPayReferenceStartDate) Then
                    lblnDoCalc = True 'Assessment is postponed until the pay period they become an EJ Hld
                End If
            End If
        End If
        'If Joiner. Have they been postponed from the start of joining because they have been assessed before.
        If lblnHasBeenAssessed Then
            ' A joiner still inside the assessed window who rejoined according to the history is
            ' recalculated even when neither date test above matched.
            If Not lblnDoCalc And lblnHasBeenPostponed Then
                lblnDoCalc = True
            End If
        End If

        If lblnDoCalc Then
            ' Passes EJPostponementDate with the pay frequency, tax period, PRP alignment and the
            ' employee's join date and frequency; any return value of this call is not read here.
            Call modMain.ReturnPostponementDate(vlngPayFrequency, vdtmPayReferenceStartDate, gobjGlobalData.CurrentEmployee.EJPostponementDate, modEnums.qgPostponementType.qgEligibleJobHolder, mObjPay.TaxWM, mObjPay.FKLUPayFrequency, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, gobjGlobalData.CurrentEmployee.PKEmployee, gobjGlobalData.CurrentEmployee.JoinDate, gobjGlobalData.CurrentEmployee.FKLUPayFrequency)
            gobjGlobalData.CurrentEmployee.NoPostponement = False
        End If

        SetEJPostponementDate = True

        Exit Function
' Errors whose source is still the bare project name are relabelled with this routine's name. They
' are then raised again with the same number and description, so callers can see where the error
' came from.
PROC_ERR:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SetEJPostponementDate"
            'NB. Raise the error to the calling procedure...
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Adds the net pensionable additions and deductions to basic and statutory pay; for example
    ''' 100 + 1500 + 50 gives 1650. The Return ends the function before the PROC_ERR label, so that
    ''' label is reached only after an error.
    ''' </summary>
    Public Function ReturnPensionablePay(ByVal vdblAdditionsPensionableMinusDeductionsPensionable As Double, ByVal vdblBasicPay As Double, ByVal vdblStatutory As Double) As Double

        'Purpose: Obtain the Pensionable Pay for a given pension fund

        Dim ldblPensionablePay As Double = 0

        On Error GoTo PROC_ERR

        ldblPensionablePay = vdblAdditionsPensionableMinusDeductionsPensionable + vdblBasicPay + vdblStatutory
        Return ldblPensionablePay

PROC_ERR:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ReturnPensionablePay"
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Goes through the employee's auto-enrolment funds and looks up each linked PensionFund. At
    ''' the first fund set to use the qualifying earnings definition, it overwrites both ByRef
    ''' pensionable pay values with vdblQualifyingEarnings and stops. If no fund qualifies or a
    ''' lookup fails, both values keep whatever the caller passed in.
    ''' </summary>
    Public Sub ReturnAEPensionablePay(ByVal vlngPKEmployee As Long, ByVal vdblQualifyingEarnings As Double, ByRef rdblPensionablePay3 As Double, ByRef rdblPensionablePay4 As Double)

        Dim lclsEmployeePensionFund As New VELRERIX.clsEmployeePensionFund
        Dim lclsEmployeePensionFunds As New VELRERIX.clsEmployeePensionFunds
        Dim lclsPensionFunds As VELRERIX.clsPensionFunds
        Dim lclsPensionFund As New VELRERIX.clsPensionFund

        On Error GoTo PROC_ERR
        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(vlngPKEmployee, lclsEmployeePensionFunds) Then
            For Each lclsEmployeePensionFund In lclsEmployeePensionFunds.CollectionObj
                If lclsEmployeePensionFund.AEPension Then
                    lclsPensionFunds = New VELRERIX.clsPensionFunds
                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lclsEmployeePensionFund.FKPensionFund, lclsPensionFunds) Then
                        ' Only the first record returned for the key is used.
                        lclsPensionFund = lclsPensionFunds(1)
                        If lclsPensionFund.UseQEDefinitionForPensionablePay Then
                            rdblPensionablePay3 = vdblQualifyingEarnings
                            rdblPensionablePay4 = vdblQualifyingEarnings
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        Exit Sub

PROC_ERR:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.ReturnPensionablePay"
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With

    End Sub

    ''' <summary>
    ''' Starts from True and returns False only when a rate that is still below the minimum after
    ''' rounding is found and the employee has a saved PayRate. Example: a rate of 10.418 against
    ''' 10.42 rounds to 10.42, so True is returned. NMWFlag is still set when vblnCalculate is True,
    ''' because that test sits outside the rounded check.
    ''' </summary>
    Public Function RateLessThanNMW(ByVal vdblBasicRate As Double, ByVal vdblNatMinWage As Double, ByVal vblnCalculate As Boolean) As Boolean

        'Purpose : This function will Calculate the
        '          employees rate of pay. If this
        '          is less than the nat minimum wage,
        '          the employee should be flagged and
        '          subsequently excluded from BACS

        RateLessThanNMW = True

        On Error GoTo PROC_ERR

        ' Zero rates and salaried employees skip every check, so the result stays True and NMWFlag
        ' is untouched.
        If vdblBasicRate < vdblNatMinWage And vdblBasicRate > 0 And Not gobjGlobalData.CurrentEmployee.Salaried Then
            ' Both values are rounded to two places away from zero, so fractions of a penny alone
            ' cannot fail the check.
            If Math.Round(vdblBasicRate, 2, MidpointRounding.AwayFromZero) < Math.Round(vdblNatMinWage, 2, MidpointRounding.AwayFromZero) Then
                If gobjGlobalData.CurrentEmployee.PayRate > 0 Then 'not saved the rates.

                    ' Interactive runs show a message; bulk runs set NMWFlag instead, so no dialog
                    ' interrupts the batch.
                    If Not gobjGlobalData.BulkProcess Then
                        DisplayInformationMessage("Employee pay rate is less than the NMW Rate")
                        RateLessThanNMW = False
                    Else
                        gobjGlobalData.NMWFlag = True
                        RateLessThanNMW = False
                    End If
                End If
            End If
            If vblnCalculate Then
                gobjGlobalData.NMWFlag = True
            End If
        End If

        Exit Function

PROC_ERR:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.RateLessThanNMW"
            'NB. Raise the error to the calling procedure...
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Copies the values typed on this form and chosen on frmMDI into mObjPay, turning most empty
    ''' boxes into zero or DateNotDefined. Returns True when it finishes; text that cannot be
    ''' converted raises through PROC_ERR instead.
    ''' </summary>
    Public Function SetUserEnteredPayProperties() As Boolean

        'Purpose : This function will collection the current
        '           users overwritten changes.

        On Error GoTo PROC_ERR

        With mObjPay
            .FKLUTaxYear = gobjGlobalData.PKLUTaxYear
            .FKLUPayFrequency = ReturnPayFrequencyFKForDescription(frmMDI.cboPayFrequency.Text)
            ' Comparisons trim and upper-case the combo text, so case and surrounding spaces do
            ' not matter.
            If Trim(UCase(frmMDI.cboNICalc.Text)) = "EXACT" Then
                .ExactNICMethod = True
            Else
                .ExactNICMethod = False
            End If
            ' Umbrella calculations are treated as gross to net as well.
            If Trim(UCase(frmMDI.cboCalcType.Text)) = "GROSS TO " & UCase("net") Then
                .GrossToNet = True
            ElseIf Trim(UCase(frmMDI.cboCalcType.Text)) = UCase("Umbrella") Then
                .GrossToNet = True
            Else
                .GrossToNet = False
            End If
            ' Any statutory payment collection, or a nonzero SAP, SMP, SPP or SSP amount, switches
            ' to the basic pay adjustment rules. An adjustment value outside the three cases
            ' leaves the basic fields unchanged.
            If mcolPaySAPs.Count > 0 Or mcolPaySMPs.Count > 0 Or mcolPaySPPs.Count > 0 Or mcolPayASPPs.Count > 0 Or mcolPaySharedPLs.Count > 0 Or mcolPaySicks.Count > 0 Or mObjPay.SAP > 0 Or mObjPay.SMP > 0 Or mObjPay.SPP > 0 Or mObjPay.SSP > 0 Then
                Select Case BasicPayAdjustment
                    Case modEnums.qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentReduceBasicPay
                        'Use QPay Mode
                        If gobjGlobalData.CurrentUser.QPayMode Then
                            mObjPay.BasicPay = ReturnStandardBasicPay()
                        End If
                        ' Example: basic 1500 with SSP 200 and the other statutory amounts at zero
                        ' displays 1300.00. If statutory pay equals or exceeds basic pay, then
                        ' pay, hours and rate are all zeroed.
                        If mObjPay.BasicPay - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SSP + mObjPay.SharedPL) > 0 Then
                            Me.txtBasicPay.Text = FormatString(CType(mObjPay.BasicPay - (mObjPay.SAP + mObjPay.SMP + mObjPay.SPP + mObjPay.SSP + mObjPay.SharedPL), String), mstr_CURRENCY_FORMAT)
                        Else
                            Me.txtBasicPay.Text = "0.00"
                            Me.txtBasicHours.Text = "0.00"
                            Me.txtBasicRate.Text = "0.00"
                        End If

                        ' The figures are read back from the formatted text boxes, so mObjPay
                        ' holds exactly what is displayed.
                        .BasicPay = CDbl(Me.txtBasicPay.Text)
                        .BasicHrs = CDbl(Me.txtBasicHours.Text)
                        .BasicRate = CDbl(Me.txtBasicRate.Text)
                    Case modEnums.qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentZeroiseBasicPay
                        Me.txtBasicPay.Text = "0.00"
                        Me.txtBasicHours.Text = "0.00"
                        Me.txtBasicRate.Text = "0.00"
                        .BasicPay = CDbl(Me.txtBasicPay.Text)
                        .BasicHrs = CDbl(Me.txtBasicHours.Text)
                        .BasicRate = CDbl(Me.txtBasicRate.Text)
                    Case modEnums.qgSSPBasicAdjustmentEnum.qgSSPBasicAdjustmentNoAdjustment
                        .BasicPay = CDbl(Me.txtBasicPay.Text)
                        .BasicHrs = CDbl(Me.txtBasicHours.Text)
                        .BasicRate = CDbl(Me.txtBasicRate.Text)
                End Select
            Else
                ' Without statutory pay the boxes are taken as entered, and empty ones count as
                ' zero.
                If Me.txtBasicHours.Text <> "" Then
                    .BasicHrs = CDbl(Me.txtBasicHours.Text)
                Else
                    .BasicHrs = 0
                End If
                'Update the pay value if the text value has been entered on Calc click
                If IsNumericNet(Me.txtBasicHours.Text) Then
                    If CDbl(txtBasicHours.Text) > 0 Then
                        ' The hours validation handler runs before rate and pay are read, so
                        ' anything it changes in those boxes is included below.
                        Call txtBasicHours_Validating(txtBasicHours, New System.ComponentModel.CancelEventArgs(False))
                    End If
                End If

                If Me.txtBasicRate.Text <> "" Then
                    .BasicRate = CDbl(Me.txtBasicRate.Text)
                Else
                    .BasicRate = 0
                End If
                If Me.txtBasicPay.Text <> "" Then
                    .BasicPay = CDbl(Me.txtBasicPay.Text)
                Else
                    .BasicPay = 0
                End If
            End If
            .TaxCode = Trim(Me.txtTaxCode.Text)
            ' A ticked week 1/month 1 box means non-cumulative tax.
            If chkW1M1.CheckState = System.Windows.Forms.CheckState.Checked Then
                .CumulativeTaxBasis = False
            Else
                .CumulativeTaxBasis = True
            End If
            'Pay Day
            If mecPayslipDate.Text <> DateEmpty() Then
                .PayDate = CDate(mecPayslipDate.Text)
            Else
                .PayDate = DateNotDefined()
            End If

            'Pay at WM
            If Me.txtPayAtWM.Text <> "" Then
                .PayWM = CInt(Me.txtPayAtWM.Text)
            Else
                .PayWM = 0
            End If
            'Tax at WM
            If Me.txtTaxAtWM.Text <> "" Then
                ' The combo's zero-based index plus one is compared with the pay frequency enum.
                ' Four-weekly, lunar monthly and 13-week quarter frequencies take the tax week or
                ' month from its own box; every other frequency reuses the pay week or month box.
                Select Case frmMDI.cboPayFrequency.SelectedIndex + 1
                    Case modEnums.qgPayFrequencyEnum.qgPayFrequencyFourWeekly, modEnums.qgPayFrequencyEnum.qgPayFrequencyLunarMonthly, modEnums.qgPayFrequencyEnum.qgPayFrequency13WeekQuarters
                        .TaxWM = CInt(Me.txtTaxAtWM.Text)
                    Case Else
                        .TaxWM = CInt(Me.txtPayAtWM.Text)
                End Select
            Else
                .TaxWM = 0
            End If
            If Me.txtPayWeeks.Text <> "" Then
                .NoWksPay = CInt(Me.txtPayWeeks.Text)
            Else
                .NoWksPay = 0
            End If
            ' With no NIC code selected, FKLUNICode keeps its existing value.
            If Me.cboNICCode.SelectedIndex <> -1 Then
                .FKLUNICode = cboNICCode.SelectedItem.ID
            End If
            ' Bulk runs take the director flag from the stored employee record rather than from
            ' the checkbox.
            If gobjGlobalData.BulkProcess Then
                .Director = gobjGlobalData.CurrentEmployee.Director
            Else
                If chkDirector.CheckState = System.Windows.Forms.CheckState.Checked Then
                    .Director = True
                Else
                    .Director = False
                End If
            End If
            If mecDirectorStartDate.Text <> DateEmpty() Then
                .DirectorDate = CDate(mecDirectorStartDate.Text)
            Else
                .DirectorDate = DateNotDefined()
            End If
            If Me.txtP45TaxableGross.Text <> "" Then
                .P45GP = CDbl(Me.txtP45TaxableGross.Text)
            Else
                .P45GP = 0
            End If
            If Me.txtP45TaxPaid.Text <> "" Then
                .P45Tax = CDbl(Me.txtP45TaxPaid.Text)
            Else
                .P45Tax = 0
            End If
            If Me.txtThisEmpTaxableGross.Text <> "" Then
                .BFTaxGrs = CDbl(Me.txtThisEmpTaxableGross.Text)
            Else
                .BFTaxGrs = 0
            End If
            If Me.txtThisEmpTaxPaid.Text <> "" Then
                .BFTax = CDbl(Me.txtThisEmpTaxPaid.Text)
            Else
                .BFTax = 0
            End If
            ' Target net pay is read only for net to gross calculations; otherwise NetPay keeps
            ' its previous value.
            If Trim(UCase(frmMDI.cboCalcType.Text)) = "NET TO " & UCase("gross") Then
                If Me.txtTargetNetPay.Text <> "" Then
                    .NetPay = CDbl(Me.txtTargetNetPay.Text)
                Else
                    .NetPay = 0
                End If
            End If
        End With
        SetUserEnteredPayProperties = True

        Exit Function
PROC_ERR:
        With VB.Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SetUserEnteredPayProperties"
            .Raise(VB.Err.Number, .Source, VB.Err.Description)
        End With
    End Function
End Class
