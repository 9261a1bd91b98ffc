' Works out auto-enrolment pension refund totals, copies an employee pension fund into a pay
' pension fund row, and builds weekly SAP rows for the pay being processed. RefundPension adds up
' AE contributions from three sources: the employee's pays dated after the auto-enrolment restart
' date, last-year opt-out figures, and already-paid amounts. It returns the totals through ByRef
' parameters. CopyEmpPensionFundToPayPensionFund fills the pay row and keeps the fund's values in
' form-level save fields, chosen by the fund's kind. CopyEmpSAPToPaySAP walks 39 consecutive weeks
' and adds a row to mcolPaySAPs for each week that ends inside the current pay window, adding its
' amount to mObjPay.SAP. All three read shared form state such as mObjPay and
' gobjGlobalData.CurrentEmployee.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Procedures & Functions "


    ''' <summary>
    ''' Returns True on success, otherwise raises. Each refund output is overwritten from totals
    ''' that start at zero. rlngFKPensionFund is written only when an AE pay pension fund row
    ''' matches, or by ReturnAEPension.
    ''' </summary>
    Private Function RefundPension _
    (ByRef rlngFKPensionFund As Long, _
     ByRef rdblEEPensionRefund As Double, _
     ByRef rdblERPensionRefund As Double, _
     ByRef rdblEmpAVCValueRefund As Double, _
     ByRef rdblGovPenContributionRefund As Double _
     ) As Boolean

        '**Params:  ByRef rlngFKPensionFund As Long    PKPensionScheme to try and find in the case of an A/E refund

        Dim objAutoEnrolHistory As New BRASAVEL.clsAutoEnrolHistory
        Dim objLastYearPay As VELRERIX.clsLastYearPay
        Dim objLastYearPays As VELRERIX.clsLastYearPays
        Dim objPayPensionFund As VELRERIX.clsPayPensionFund
        Dim objPayPensionFunds As VELRERIX.clsPayPensionFunds
        Dim objPays As VELRERIX.clsPays
        Dim objPay As VELRERIX.clsPay
        Dim mblnContinue As Boolean
        Dim mdtAutoEnrolRestartedDate As Date
        ' Starts at 0, so the first matching AE row fixes which fund counts; after that only rows
        ' for that same fund are added.
        Dim mlngFKPensionFund As Long   'for if an individual has more than two different pension funds
        Dim mdblEEAEPensionRefund As Double
        Dim mdblEmpAVCOnAEContribution As Double
        Dim mdblERAEPension As Double
        Dim mdblGovPenContribAEFund As Double
        Dim mlngLastYearPayCount As Long

        On Error GoTo ErrLabel

        mblnContinue = True
        ' Pays dated on or before this restart date are left out of the refund.
        mdtAutoEnrolRestartedDate = objAutoEnrolHistory.GetDateAEPensionRestartedByFKEmployee _
                                    (gobjGlobalData.CurrentEmployee.PKEmployee)
        objPays = New VELRERIX.clsPays
        mblnContinue = gobjVELRERIX.TorteTecSelectPayForEmployee _
                       (gobjGlobalData.CurrentEmployee.PKEmployee, objPays)
        ' Walks the collection from its last item to its first. The highest-indexed pay with an AE
        ' row therefore decides which fund is locked in.
        For mlngLastYearPayCount = objPays.Count To 1 Step -1
            objPay = objPays.Item(mlngLastYearPayCount)
            ' Strict comparison: a pay dated exactly on the restart date is not refunded.
            If (CDate2Julian(objPay.PayDate) > CDate2Julian(mdtAutoEnrolRestartedDate)) Then
                objPayPensionFunds = New VELRERIX.clsPayPensionFunds
                If gobjVELRERIX.TorteTecSelectEntityByFK _
                   ("PayPensionFund", "Pay", objPays.Item(mlngLastYearPayCount).PKPay, objPayPensionFunds, "") Then
                    For Each objPayPensionFund In objPayPensionFunds.CollectionObj
                        ' Rows belonging to the pay currently being processed (mObjPay) are
                        ' skipped. Example: if the first matched row is fund 5, a later AE row for
                        ' fund 7 fails the last test and is not added.
                        If objPayPensionFund.AEPension = True And objPayPensionFund.FKPay() <> mObjPay.PKPay _
                        And (mlngFKPensionFund = 0 Or objPayPensionFund.FKPensionFund = mlngFKPensionFund) Then
                            rlngFKPensionFund = objPayPensionFund.FKPensionFund
                            mlngFKPensionFund = objPayPensionFund.FKPensionFund   'so that has been found so that if there are two pension funds in the pay period it looks for any other auto enrolment fund
                            mdblEEAEPensionRefund = mdblEEAEPensionRefund + objPayPensionFund.MPEE
                            mdblERAEPension = mdblERAEPension + objPayPensionFund.MPER
                            mdblEmpAVCOnAEContribution = mdblEmpAVCOnAEContribution + objPayPensionFund.EmpAVCValue
                            mdblGovPenContribAEFund = mdblGovPenContribAEFund + objPayPensionFund.GovPenContribution 'gov contribs refund only for aeref
                        End If
                    Next
                End If
            End If
        Next mlngLastYearPayCount
        objLastYearPays = New VELRERIX.clsLastYearPays
        If gobjVELRERIX.TorteTecSelectEntityByFK _
        ("LastYearPay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays, "") Then
            For Each objLastYearPay In objLastYearPays.CollectionObj
                ' Opt-out amounts count only when the pay date is strictly after the restart date,
                ' the join date and the TUPE date.
                If CDate2Julian(objLastYearPay.PayDate) > CDate2Julian(mdtAutoEnrolRestartedDate) And _
                CDate2Julian(objLastYearPay.PayDate) > CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) And _
                CDate2Julian(objLastYearPay.PayDate) > CDate2Julian(gobjGlobalData.CurrentEmployee.TUPE) Then
                    mdblEEAEPensionRefund = mdblEEAEPensionRefund + objLastYearPay.OptOutEeContributions
                    mdblERAEPension = mdblERAEPension + objLastYearPay.OptOutErContribs
                    mdblEmpAVCOnAEContribution = mdblEmpAVCOnAEContribution + objLastYearPay.OptOutAVCContributions
                    mdblGovPenContribAEFund = mdblGovPenContribAEFund + objLastYearPay.OptOutGovContributions 'gov contribs refund only for aeref
                End If
            Next
        End If
        ' Already-paid amounts are added for EE, ER and AVC only; government contributions have no
        ' already-paid part.
        mdblEEAEPensionRefund = mdblEEAEPensionRefund + gobjGlobalData.CurrentEmployee.AlreadyPaidEEPension
        mdblERAEPension = mdblERAEPension + gobjGlobalData.CurrentEmployee.AlreadyPaidERPension
        mdblEmpAVCOnAEContribution = mdblEmpAVCOnAEContribution + gobjGlobalData.CurrentEmployee.AlreadyPaidAVCPension

        ' This covers refunds that come only from last-year or already-paid figures. Example: no
        ' AE row matched but an EE opt-out of 12.50 exists, so the total is above zero and
        ' ReturnAEPension is asked for the company's AE fund. A zero total leaves the fund key as
        ' passed in.
        If rlngFKPensionFund = 0 And mdblEEAEPensionRefund + mdblERAEPension + mdblEmpAVCOnAEContribution + mdblGovPenContribAEFund > 0 Then
            Call ReturnAEPension(rlngFKPensionFund, gobjGlobalData.CurrentCompany.PKCompany)
        End If
        rdblEEPensionRefund = mdblEEAEPensionRefund
        rdblERPensionRefund = mdblERAEPension
        rdblGovPenContributionRefund = mdblGovPenContribAEFund  'gov contribs refund only for aeref
        rdblEmpAVCValueRefund = mdblEmpAVCOnAEContribution

        RefundPension = True

        Exit Function

' Only errors whose source is "NORSAVEL" are relabelled with this procedure's name; errors from
' deeper code keep their own source when re-raised.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.RefundPension"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills robjPayPensionFund from the employee's fund and records that fund's EE/ER values on
    ''' the form for later use.
    ''' </summary>
    Private Function CopyEmpPensionFundToPayPensionFund _
    (ByRef robjPayPensionFund As VELRERIX.clsPayPensionFund, _
     ByVal vobjEmployeePensionFund As VELRERIX.clsEmployeePensionFund) _
     As Boolean

        '**Description: Copy Employee Pension Fund details into Pay Pension Fund
        '**Parameters: Updated Pay Pension Fund / Employee Pension Fund to copy from
        '**Returns: True for success

        On Error GoTo ErrLabel

        ' Set first, so the only other outcome is a raised error.
        CopyEmpPensionFundToPayPensionFund = True

        With robjPayPensionFund
            ' The two key fields are not copied; both are set to -1, so the row is not tied to the
            ' source record or to any pay.
            .PKPayPensionFund = -1
            .FKPay = -1
            .FKPensionFund = vobjEmployeePensionFund.FKPensionFund
            .FKLUPensionSchemeType = vobjEmployeePensionFund.FKLUPensionSchemeType
            .EmployeeSchemeRef = vobjEmployeePensionFund.EmployeeSchemeRef
            .MPEE = vobjEmployeePensionFund.MPEE
            .MPER = vobjEmployeePensionFund.MPER
            .MainPension = vobjEmployeePensionFund.MainPension
            .EmployeePercentage = vobjEmployeePensionFund.EmployeePercentage
            .EmployerPercentage = vobjEmployeePensionFund.EmployerPercentage
            .EePercent = vobjEmployeePensionFund.EePercent
            .ErPercent = vobjEmployeePensionFund.ErPercent
            .Limits = vobjEmployeePensionFund.Limits
            .EmployerPaysEeNIRebate = vobjEmployeePensionFund.EmployerPaysEeNIRebate
            .AEPension = vobjEmployeePensionFund.AEPension
            .EeAVCPercentage = vobjEmployeePensionFund.EeAVCPercentage
            .EEPerAVCValue = vobjEmployeePensionFund.EEPerAVCValue
            .EmpAVCValue = vobjEmployeePensionFund.EmpAVCValue
            .SalaryExchange = vobjEmployeePensionFund.SalaryExchange
            .FKAEGroup = vobjEmployeePensionFund.FKAEGroup
            .FKPaymentSource = vobjEmployeePensionFund.FKPaymentSource
            ' Any nonzero reinvestment value becomes True. Example: 0.5 gives True and 0 gives
            ' False.
            .ERNISavingIncluded = vobjEmployeePensionFund.ErNICReinvestment <> 0
        End With
        ' A fund flagged both main and AE fills only the main-pension fields. A non-main, non-AE
        ' fund fills the additional-pension fields, and a non-main AE fund fills the AE fields.
        ' Each call overwrites them, so with several funds of one kind the last one copied wins.
        If vobjEmployeePensionFund.MainPension Then
            Me.mdblSavePensionMainEeValue = vobjEmployeePensionFund.MPEE
            Me.mdblSavePensionMainErValue = vobjEmployeePensionFund.MPER
        Else
            If Not vobjEmployeePensionFund.MainPension And Not vobjEmployeePensionFund.AEPension Then
                Me.mdblSavePensionAddEeValue = vobjEmployeePensionFund.MPEE
                Me.mdblSavePensionAddErValue = vobjEmployeePensionFund.MPER
            Else
                If vobjEmployeePensionFund.AEPension Then
                    mdblSaveAEPensionEeValue = vobjEmployeePensionFund.MPEE
                    mdblSaveAEPensionErValue = vobjEmployeePensionFund.MPER
                    mdblSaveAEAVCPenEeValue = vobjEmployeePensionFund.EmpAVCValue
                End If
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CopyEmpPensionFundToPayPensionFund"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Builds this pay's SAP rows from the employee SAP record and writes the average weekly
    ''' earnings back to it.
    ''' </summary>
    Public Function CopyEmpSAPToPaySAP(ByVal vobjEmployeeSAP As VELRERIX.clsEmployeeSAP) As Boolean

        '**Params: Updated Employee SAP Object

        Dim blnContinue As Boolean
        Dim mlngPeriodCount As Integer
        Dim dtmInitialStartDate As Date
        Dim dtmInitialEndDate As Date
        Dim dtmStartDate As Date
        Dim dtmEndDate As Date
        Dim dblSAPAmount As Double
        Dim dblLowerValueSAP As Double
        Dim dblPayAmount As Double
        Dim objPayeX As New BELDAVO.PAYEX
        Dim dtmTempDate As Date
        Dim objFormAWE As frmAverageWeeklyEarnings
        Dim intEmployeeWeeks As Integer
        Dim objLastYearPays As VELRERIX.clsLastYearPays
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim dtmPreviousPayDate As Date
        Dim intNoOfWeeksSAP As Integer

        On Error GoTo ErrLabel

        blnContinue = True

        With vobjEmployeeSAP
            ' A leave date other than the 1/1/1800 sentinel ends SAP at that date.
            If Not gobjGlobalData.CurrentEmployee.LeaveDate = #1/1/1800# Then .SAPStop = gobjGlobalData.CurrentEmployee.LeaveDate
            ' If MatchNotified is undefined, the week dates stay at the default Date value and the
            ' window test below is made against that.
            If Not .MatchNotified = DateNotDefined() Then
                dtmInitialEndDate = .MatchNotified
                ' Steps back to the Sunday on or before the matched date. The date six days later
                ' is the search date for average weekly earnings. Example: Wednesday 10 Jan 2018
                ' gives Sunday 7 Jan, and the search date is 13 Jan.
                Do Until Weekday(dtmInitialEndDate) = vbSunday
                    dtmInitialEndDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, dtmInitialEndDate)
                Loop
                dtmInitialStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, +6, dtmInitialEndDate)
                '**recreate SAP start and end dates
                If (.ActualDate = DateNotDefined() And .NotifiedLeaveStart <> DateNotDefined()) _
                  Or .ActualDate >= .NotifiedLeaveStart Then
                    dtmStartDate = .NotifiedLeaveStart
                End If
                If .ActualDate <> DateNotDefined() And .ActualDate < .NotifiedLeaveStart Then
                    dtmStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, +1, .ActualDate)
                End If
                If .ActualDate <> DateNotDefined() And .NotifiedLeaveStart = DateNotDefined() Then
                    dtmStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, +1, .ActualDate)
                ElseIf .NotifiedLeaveStart = DateNotDefined() And .ActualDate = DateNotDefined() Then
                    dtmStartDate = .ExpectedDate
                End If
                dtmEndDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, +6, dtmStartDate)
            End If
            ' Zero or negative stored earnings are treated as unknown and calculated in the first
            ' qualifying week.
            If .AverageWeeklyEarnings > 0 Then AverageWeeklyEarningsSAP = .AverageWeeklyEarnings Else AverageWeeklyEarningsSAP = 0
        End With
        With mcolPaySAPs
            '**get date of previous month's pay
            dtmPreviousPayDate = mObjPay.PayDate
            ' Searches for the last pay date before the current pay, starting the day before it.
            dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, dtmPreviousPayDate)
            FindPreviousPayDate(dtmPreviousPayDate, mObjPay.FKEmployee)
            '**If leaver with no previous payments current period, then go BACK until find a previous payment
            If dtmPreviousPayDate = #1/1/1800# Then
                objLastYearPays = New VELRERIX.clsLastYearPays
                If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee _
                (gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays) Then
                    dtmPreviousPayDate = objLastYearPays.Item(objLastYearPays.Count).PayDate
                End If
                '**If no Last Year Pay for this employee, base the previous date on the employee's pay frequency
                If dtmPreviousPayDate = #1/1/1800# Then
                    objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, objLUPayFrequencys) Then
                        ' Example: a weekly pay dated 14 Apr gives 7 Apr. A frequency not listed
                        ' here leaves the sentinel in place.
                        Select Case UCase(objLUPayFrequencys.Item(1).PayFrequency)
                            Case "MONTHLY"
                                dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -1, mObjPay.PayDate)
                            Case "WEEKLY"
                                dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -7, mObjPay.PayDate)
                            Case "2-WEEKLY"
                                dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -14, mObjPay.PayDate)
                            Case "4-WEEKLY"
                                dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -28, mObjPay.PayDate)
                            Case "QUARTERLY"
                                dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -3, mObjPay.PayDate)
                            Case "HALF-YEARLY"
                                dtmPreviousPayDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -6, mObjPay.PayDate)
                        End Select
                    End If
                End If
            End If
            ' Count runs 0 to 38, giving 39 weeks; WeekNo is the count plus one.
            intNoOfWeeksSAP = 38
            For mlngPeriodCount = 0 To intNoOfWeeksSAP
                '**Has the SAP period fallen within the pay period being processed (ie ActualDate <= Paydate)
                If dtmEndDate <= mObjPay.PayDate And dtmEndDate > dtmPreviousPayDate Then
                    ' Weeks starting before this Sunday use the rates of the tax year before the
                    ' one in gobjGlobalData.TaxYear. Later weeks use that year's rates.
                    ReturnSundayInWeek(CDate("06/04/2017"), dtmTempDate)
                    If dtmStartDate < dtmTempDate Then
                        With objPayeX
                            ' Rates are reloaded only when the needed tax year differs from the
                            ' loaded one. objPayeX is new on each call, so dblLowerValueSAP holds
                            ' whatever was last loaded. PAYErr is set before NIC and SAPRATES, and
                            ' any nonzero value left afterwards raises an error.
                            If .TaxYear <> CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1 Then
                                .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1
                                .PAYErr = 32767
                                .PayDate = 0
                                .NIC()
                                .SAPRATES()
                                If .PAYErr Then
                                    Err.Raise(vbObjectError + 1, "frmMain.CopyEmpSAPToPaySAP", "Error " & .PAYErr & " occurred in PAYE1718.DLL")
                                End If
                                dblLowerValueSAP = objPayeX.SAPLower
                            End If
                        End With
                    Else
                        With objPayeX
                            If .TaxYear <> CInt(LeftString(gobjGlobalData.TaxYear, 4)) Then
                                .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
                                .PAYErr = 32767
                                .PayDate = 0
                                .NIC()
                                .SAPRATES()
                                If .PAYErr Then
                                    Err.Raise(vbObjectError + 1, "frmMain.CopyEmpSAPToPaySAP", "Error " & .PAYErr & " occurred in PAYE1718.DLL")
                                End If
                                dblLowerValueSAP = objPayeX.SAPLower
                            End If
                        End With
                    End If   'get new SAP rates appropriate for the leave start date
                    ' Adds a blank row and then fills the collection's last item, which is the new
                    ' row.
                    .Add("")
                    .Item(.Count).FKPay = mObjPay.PKPay
                    Me.BasicPayAdjustment = vobjEmployeeSAP.BasicAdjustment
                    ' Calculated at most once per call in practice, because a nonzero result skips
                    ' this block for later weeks. If the calculation fails, the user enters the
                    ' figure in frmAverageWeeklyEarnings.
                    If AverageWeeklyEarningsSAP = 0 Then
                        '**if SAP assessed on actual average weekly earnings then try to calculate
                        If Not CalculateAverageWeeklyEarnings(dblPayAmount, dtmInitialStartDate, mObjPay.FKEmployee, mObjPay.TaxWM, intEmployeeWeeks, False) Then
                            objFormAWE = New frmAverageWeeklyEarnings
                            With objFormAWE
                                .SearchDate = dtmInitialStartDate
                                .ShowDialog()
                                AverageWeeklyEarningsSAP = .AverageWeeklyEarnings
                                .Dispose()
                            End With
                        Else
                            If AverageWeeklyEarningsSAP <> -1 Then AverageWeeklyEarningsSAP = dblPayAmount
                        End If
                    End If
                    ' Earnings below the LEL give a zero row marked not due, and nothing is added
                    ' to mObjPay.SAP.
                    If AverageWeeklyEarningsSAP < vobjEmployeeSAP.LEL Then
                        .Item(.Count).SAPAmount = 0
                        .Item(.Count).SAPNotDueReason = "Average weekly earnings are less than the LEL"
                        .Item(.Count).SAPNotDue = True
                        .Item(.Count).SAPStartDate = dtmStartDate
                        .Item(.Count).SAPEndDate = dtmEndDate
                    Else
                        ' Adding 0.005 before rounding pushes part-pennies up. Example: earnings
                        ' of 412.37 at 90 give 371.133, which becomes 371.138 and then 371.14.
                        dblSAPAmount = System.Math.Round(AverageWeeklyEarningsSAP * CDbl(objPayeX.SAPHigher / 100) + 0.005, 2)
                        ' Weeks counted below SAPWeeksatHigherRate get the full amount. Later
                        ' weeks get the smaller of that amount and dblLowerValueSAP. Example: with
                        ' a lower value of 150.00, 371.14 would be paid as 150.00.
                        If mlngPeriodCount < objPayeX.SAPWeeksatHigherRate Then
                            If AverageWeeklyEarningsSAP > 0 Then
                                .Item(.Count).SAPAmount = dblSAPAmount
                            Else
                                .Item(.Count).SAPAmount = 0
                            End If
                            .Item(.Count).FirstSixWeeks = True
                        Else
                            If dblSAPAmount > dblLowerValueSAP Then
                                .Item(.Count).SAPAmount = dblLowerValueSAP
                            Else
                                .Item(.Count).SAPAmount = dblSAPAmount
                            End If
                            .Item(.Count).FirstSixWeeks = False
                        End If
                        .Item(.Count).SAPNotDue = False
                        .Item(.Count).SAPNotDueReason = ""
                        ' Adds to the pay's existing SAP total rather than replacing it.
                        mObjPay.SAP = mObjPay.SAP + .Item(.Count).SAPAmount
                        .Item(.Count).SAPStartDate = dtmStartDate
                        .Item(.Count).SAPEndDate = dtmEndDate
                    End If
                    If .Count > 0 Then .Item(.Count).WeekNo = mlngPeriodCount + 1
                End If
                ' Both dates move on a week on every pass, whether or not the week fell in this
                ' pay.
                dtmStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, +7, dtmStartDate)
                dtmEndDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, +7, dtmEndDate)
            Next
        End With
        ' Looks only at the last row in mcolPaySAPs.
        If mcolPaySAPs.Count > 0 Then
            ' Week 39 is the last SAP week. Paying it marks the employee as having an irregular
            ' payment and saves the record, turning a SendAndUpdate row back to SendAndCreate.
            If mcolPaySAPs.Item(mcolPaySAPs.Count).WeekNo = 39 Then
                gobjGlobalData.CurrentEmployee.IrregularPayment = True
                If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate Then gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndCreate
                blnContinue = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            End If
        End If

        '**update object to include up to date average weekly earnings
        vobjEmployeeSAP.AverageWeeklyEarnings = AverageWeeklyEarningsSAP

        Exit Function

' Errors from PAYEX and the rate checks above arrive here and are re-raised.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.CopyEmpSAPToPaySAP"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
#End Region

End Class
