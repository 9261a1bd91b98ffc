' Turns an employee's standing records into pay-level entries for the pay held in mObjPay, adding
' them to the form's shared collections (mcolPaySMPs, mcolPayHolidays, mcolPayAbsences) or filling
' objects passed in by the caller. The SMP routine does the most work. It derives a start week
' from the employee's dates and finds the previous pay date. It then walks 39 weekly periods,
' adding a row for each week that ends inside the current pay period. It also adds each kept row's
' amount to mObjPay.SMP. Every routine re-raises its errors, and an error whose source is NORSAVEL
' is relabelled with the method's own name.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports DORVAVO.Datasets.Standard
Imports BELDAVO

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the result of the employee update only when week 39 is reached. In every other case
    ''' it returns the default False.
    ''' </summary>
    Public Function CopyEmpSMPToPaySMP(ByVal vobjEmployeeSMP As clsEmployeeSMP) As Boolean
        On Error GoTo ErrorHandler

        Dim xldHigherRateNIC As Double
        Dim xldSSP As Double
        Dim xldAverageWeeklyEarnings As Double
        Dim xldStartDate As Date
        Dim xldEndDate As Date
        Dim xldSSPStartDate As Date
        Dim xldSearchDate As Date
        Dim xlngPreviousPayDateID As Date
        Dim mblnAbsence As Boolean
        Dim colLastYearPays As clsLastYearPays
        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim xlngCtr As Integer
        Dim xlngLoopCtr As Integer
        Dim xdtmSundayOnOrAfterWorkStart As Date
        Dim robjPayNonContractual As PAYEX
        Dim xobjEmployeeSMP As clsEmployeeSMP

        robjPayNonContractual = New PAYEX
        xobjEmployeeSMP = vobjEmployeeSMP

        ' A leave date that is set and comes before the SMP stop date, or that exists when no stop
        ' date is set, becomes the stop date. #1/1/1800# means "not set" here.
        If gobjGlobalData.CurrentEmployee.LeaveDate <> #1/1/1800# And (gobjGlobalData.CurrentEmployee.LeaveDate < xobjEmployeeSMP.SMPStop Or xobjEmployeeSMP.SMPStop = #1/1/1800#) Then
            xobjEmployeeSMP.SMPStop = gobjGlobalData.CurrentEmployee.LeaveDate
        End If

        If xobjEmployeeSMP.ExpectedDate <> modGeneric.DateNotDefined() Then

            ' xldSearchDate is the Sunday on or before ExpectedDate. For example, an expected
            ' Wednesday steps back three days.
            xldSearchDate = xobjEmployeeSMP.ExpectedDate
            Do Until Weekday(xldSearchDate) = FirstDayOfWeek.Sunday
                xldSearchDate = DateAdd(DateInterval.Day, -1, xldSearchDate)
            Loop

            If xobjEmployeeSMP.PRIstart = modGeneric.DateNotDefined Or CStr(xobjEmployeeSMP.PRIstart) = modGeneric.DateEmpty() Then
                ' A notified leave start is used when there is no actual date, or when the actual
                ' date is not before it. It is rolled forward to the next Sunday, or kept if it
                ' already is one.
                If (xobjEmployeeSMP.ActualDate = modGeneric.DateNotDefined() Or xobjEmployeeSMP.ActualDate >= xobjEmployeeSMP.NotifiedLeaveStart) And xobjEmployeeSMP.NotifiedLeaveStart <> modGeneric.DateNotDefined() Then
                    xldStartDate = xobjEmployeeSMP.NotifiedLeaveStart
                    Do Until Weekday(xldStartDate) = FirstDayOfWeek.Sunday
                        xldStartDate = DateAdd(DateInterval.Day, 1, xldStartDate)
                    Loop
                ElseIf xobjEmployeeSMP.NotifiedLeaveStart = modGeneric.DateNotDefined() And xobjEmployeeSMP.ActualDate = modGeneric.DateNotDefined() Then
                    xldStartDate = xobjEmployeeSMP.ExpectedDate
                End If
                ' These checks run after the block above and can override it. An actual date
                ' before the notified start wins. Otherwise, expected dates from 01/04/2007
                ' onwards fall back to the unrolled notified start.
                If xobjEmployeeSMP.ActualDate < xobjEmployeeSMP.NotifiedLeaveStart And xobjEmployeeSMP.ActualDate <> modGeneric.DateNotDefined() Then
                    xldStartDate = xobjEmployeeSMP.ActualDate
                ElseIf xobjEmployeeSMP.ExpectedDate >= "01/04/2007" And xobjEmployeeSMP.NotifiedLeaveStart <> modGeneric.DateNotDefined() Then
                    xldStartDate = xobjEmployeeSMP.NotifiedLeaveStart
                End If
                ' With an actual date but no notified start, the start is the day after the actual
                ' date.
                If xobjEmployeeSMP.ActualDate <> modGeneric.DateNotDefined() And xobjEmployeeSMP.NotifiedLeaveStart = modGeneric.DateNotDefined() Then
                    xldStartDate = DateAdd(DateInterval.Day, 1, xobjEmployeeSMP.ActualDate)
                End If
            Else
                xldStartDate = xobjEmployeeSMP.PRIstart
                'Patch for when MAtB are replaced by EMAtB
                If xobjEmployeeSMP.ActualDate <> modGeneric.DateNotDefined() Then
                    ' The day after the actual date replaces PRIstart only when the actual date is
                    ' more than one day before PRIstart.
                    If xobjEmployeeSMP.ActualDate < DateAdd(DateInterval.Day, -1, xobjEmployeeSMP.PRIstart) Then
                        xldStartDate = DateAdd(DateInterval.Day, 1, xobjEmployeeSMP.ActualDate)
                    End If
                End If
            End If
            ' Each period is seven days inclusive: start plus 6.
            xldEndDate = DateAdd(DateInterval.Day, 6, xldStartDate)
            ' 105 days (15 weeks) before the search Sunday. The earnings search below starts 6
            ' days after this point.
            xldSSPStartDate = DateAdd(DateInterval.Day, -105, xldSearchDate)
            If xobjEmployeeSMP.AverageWeeklyEarnings > 0 Then
                AverageWeeklyEarningsSMP = xobjEmployeeSMP.AverageWeeklyEarnings
            Else
                AverageWeeklyEarningsSMP = 0
            End If

        End If

        ' Only the local reference is cleared. The rest of the method reads vobjEmployeeSMP.
        xobjEmployeeSMP = Nothing

        With mcolPaySMPs
            xlngPreviousPayDateID = mObjPay.PayDate
            ' The lookup starts from the day before the pay date. Afterwards the code treats
            ' #1/1/1800# as "no previous pay found".
            xlngPreviousPayDateID = DateAdd(DateInterval.Day, -1, xlngPreviousPayDateID)
            FindPreviousPayDate(xlngPreviousPayDateID, mObjPay.FKEmployee)
            If xlngPreviousPayDateID = #1/1/1800# Then
                colLastYearPays = New clsLastYearPays
                If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), colLastYearPays) Then
                    ' The last item in the collection, at index Count, gives the previous pay
                    ' date.
                    xlngPreviousPayDateID = colLastYearPays(colLastYearPays.Count).PayDate
                End If
                If xlngPreviousPayDateID = #1/1/1800# Then
                    colLUPayFrequencys = New clsLUPayFrequencys

                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(gobjGlobalData.CurrentEmployee.FKLUPayFrequency), colLUPayFrequencys) Then
                        ' With no earlier pay at all, the previous date is estimated by stepping
                        ' one period back by pay frequency. For example, a weekly pay dated 14th
                        ' gives 7th. An unlisted frequency leaves the sentinel, so any week ending
                        ' on or before the pay date qualifies.
                        Select Case UCase(colLUPayFrequencys(1).PayFrequency)
                            Case "MONTHLY"
                                xlngPreviousPayDateID = DateAdd(DateInterval.Month, -1, mObjPay.PayDate)
                            Case "WEEKLY"
                                xlngPreviousPayDateID = DateAdd(DateInterval.Day, -7, mObjPay.PayDate)
                            Case "2-WEEKLY"
                                xlngPreviousPayDateID = DateAdd(DateInterval.Day, -14, mObjPay.PayDate)
                            Case "4-WEEKLY"
                                xlngPreviousPayDateID = DateAdd(DateInterval.Day, -28, mObjPay.PayDate)
                            Case "QUARTERLY"
                                xlngPreviousPayDateID = DateAdd(DateInterval.Month, -3, mObjPay.PayDate)
                            Case "HALF-YEARLY"
                                xlngPreviousPayDateID = DateAdd(DateInterval.Month, -6, mObjPay.PayDate)
                        End Select
                    End If

                End If
            End If

            ' Iterations 0 to 38 cover 39 weeks. Start and end advance 7 days on every pass, but
            ' only weeks ending in (previous pay date, pay date] produce a row.
            For xlngLoopCtr = 0 To 38
                ' For example, with a previous pay on 7th and a pay on 14th, a week ending 10th is
                ' included and one ending 17th waits for a later pay.
                If xldEndDate <= mObjPay.PayDate And xldEndDate > xlngPreviousPayDateID Then
                    ' xdtmSundayOnOrAfterWorkStart receives the Sunday for the week of that date.
                    ' Weeks starting before it take rates from the prior tax year.
                    Call ReturnSundayInWeek("06/04/2017", xdtmSundayOnOrAfterWorkStart)
                    If xldStartDate < xdtmSundayOnOrAfterWorkStart Then
                        With robjPayNonContractual
                            ' Rates reload only when the PAYEX tax year changes, so later weeks in
                            ' the same year reuse the loaded values.
                            If .TaxYear <> CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1 Then
                                .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4)) - 1
                                ' PAYErr is preset to 32767 before NIC and SMPRATES run. Any
                                ' non-zero value left afterwards raises an error.
                                .PAYErr = 32767
                                .PayDate = 0
                                .NIC()
                                .SMPRATES()
                                If .PAYErr Then Err.Raise(vbObjectError + 1, "frmMain.CopyEmpSMPToPaySMP", "Error " & CStr(.PAYErr) & " occurred in PAYE1718.DLL")
                                ' xldSSP holds SMPLower and caps the weekly amount after the
                                ' higher-rate weeks.
                                xldSSP = CDbl(robjPayNonContractual.SMPLower)
                            End If
                        End With
                    Else
                        With robjPayNonContractual
                            If .TaxYear <> CInt(LeftString(gobjGlobalData.TaxYear, 4)) Then
                                .TaxYear = CInt(LeftString(gobjGlobalData.TaxYear, 4))
                                .PAYErr = 32767
                                .PayDate = 0
                                .NIC()
                                .SMPRATES()
                                If .PAYErr Then Err.Raise(vbObjectError + 1, "frmMain.CopyEmpSMPToPaySMP", "Error " & CStr(.PAYErr) & " occurred in PAYE1718.DLL")
                                xldSSP = CDbl(robjPayNonContractual.SMPLower)
                            End If
                        End With
                    End If
                    ' A new row is appended, and .Count addresses it from here on.
                    .Add("")
                    .Item(.Count).FKPay = mObjPay.PKPay
                    Me.BasicPayAdjustment = CInt(vobjEmployeeSMP.BasicAdjustment)

                    ' Average weekly earnings are calculated at most once per form. A stored
                    ' non-zero value skips the calculation.
                    If AverageWeeklyEarningsSMP = 0 Then
                        If Not CalculateAverageWeeklyEarnings(xldAverageWeeklyEarnings, DateAdd(DateInterval.Day, 6, xldSSPStartDate), mObjPay.FKEmployee, mObjPay.TaxWM, xlngCtr, False) Then
                            'In case the average weekly earnings calculation encounters an error
                            Dim mfrmAverageWeeklyEarnings As New frmAverageWeeklyEarnings
                            mfrmAverageWeeklyEarnings.SearchDate = DateAdd(DateInterval.Day, 6, xldSSPStartDate)
                            mfrmAverageWeeklyEarnings.ShowDialog()
                            AverageWeeklyEarningsSMP = mfrmAverageWeeklyEarnings.AverageWeeklyEarnings

                            Call frmAbsenceRecording.PopulateAverageWeeklyEarnings(mfrmAverageWeeklyEarnings, mblnAbsence)
                            mfrmAverageWeeklyEarnings.Dispose()
                        Else
                            If AverageWeeklyEarningsSMP <> -1 Then
                                AverageWeeklyEarningsSMP = xldAverageWeeklyEarnings
                            End If
                        End If
                    End If

                    ' Earnings below the LEL still produce a row, marked not due with amount 0 and
                    ' the reason text.
                    If AverageWeeklyEarningsSMP < vobjEmployeeSMP.LEL Then
                        .Item(.Count).SMPAmount = 0
                        .Item(.Count).SMPNotDueReason = "Employee's average weekly earnings are less than the LEL"
                        .Item(.Count).SMPNotDue = True
                        .Item(.Count).SMPStartDate = xldStartDate
                        .Item(.Count).SMPEndDate = xldEndDate
                    Else
                        ' This is the higher-rate percentage of earnings, plus 0.005 before
                        ' rounding to two places. For example, 250.37 at SMPHigher 90 gives
                        ' 225.333 + 0.005, which rounds to 225.34.
                        xldHigherRateNIC = Math.Round(AverageWeeklyEarningsSMP * CDbl((robjPayNonContractual.SMPHigher) / 100) + 0.005, 2)
                        ' Weeks whose zero-based counter is below SMPWeeksatHigherRate get the
                        ' higher amount and are flagged FirstSixWeeks. Later weeks get the lower
                        ' of that amount and xldSSP.
                        If xlngLoopCtr < robjPayNonContractual.SMPWeeksatHigherRate Then
                            If AverageWeeklyEarningsSMP > 0 Then
                                .Item(.Count).SMPAmount = xldHigherRateNIC
                            Else
                                .Item(.Count).SMPAmount = 0
                            End If
                            .Item(.Count).FirstSixWeeks = True
                        Else
                            If xldHigherRateNIC > xldSSP Then
                                .Item(.Count).SMPAmount = xldSSP
                            Else
                                .Item(.Count).SMPAmount = xldHigherRateNIC
                            End If
                            .Item(.Count).FirstSixWeeks = False
                        End If
                        .Item(.Count).SMPNotDue = False
                        .Item(.Count).SMPNotDueReason = ""
                        .Item(.Count).SMPStartDate = xldStartDate
                        .Item(.Count).SMPEndDate = xldEndDate
                    End If

                    If .Count > 0 Then
                        ' WeekNo is 1-based, so the last possible week is 39.
                        .Item(.Count).WeekNo = xlngLoopCtr + 1
                    End If

                    ' A week ending after the stop date is dropped again and not added to the pay
                    ' total. Kept weeks add their amount to mObjPay.SMP.
                    If vobjEmployeeSMP.SMPStop <> modGeneric.DateNotDefined() And vobjEmployeeSMP.SMPStop < xldEndDate Then
                        .Remove(.Count)
                    Else
                        mObjPay.SMP = mObjPay.SMP + .Item(.Count).SMPAmount
                    End If
                End If
                xldStartDate = DateAdd(DateInterval.Day, 7, xldStartDate)

                xldEndDate = DateAdd(DateInterval.Day, 7, xldEndDate)

            Next
        End With

        If mcolPaySMPs.Count > 0 Then
            ' Reaching week 39 marks the employee as having an irregular payment. A portal status
            ' of Sent moves to SendAndUpdate before the employee is saved.
            If mcolPaySMPs.Item(mcolPaySMPs.Count).WeekNo = 39 Then
                gobjGlobalData.CurrentEmployee.IrregularPayment = True
                If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                CopyEmpSMPToPaySMP = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            End If
        End If

        ' The earnings figure is written back to the employee SMP object so it can be reused.
        vobjEmployeeSMP.AverageWeeklyEarnings = AverageWeeklyEarningsSMP

        Exit Function

ErrorHandler:
        ' Errors are raised again. When the source is NORSAVEL, it is renamed to this method.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CopyEmpSMPToPaySMP"
        ' The error is re-raised with the same number and description. Only a NORSAVEL source is
        ' renamed.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function CopyEmpAEOToPayAEO(ByRef robjPayAEO As clsPayAEO, ByVal vobjEmployeeAEO As clsEmployeeAEO) As Boolean

        On Error GoTo ErrorHandler
        'Function added 2005-04-24
        Dim xcolPayAEOs As clsPayAEOs
        Dim xblnOK As Boolean
        Dim xlngLoop As Integer

        With robjPayAEO
            ' Keys of -1 mark the pay AEO as not yet saved or attached to a pay.
            .PKPayAEO = -1
            .FKPay = -1
            .FKLUAEO = vobjEmployeeAEO.FKLUAEO
            .FKEmployeeAEO = vobjEmployeeAEO.PKEmployeeAEO
            'Loan Amount
            If (gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusFinal Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qgPayStatusTerminatedLTDP Or gobjGlobalData.CurrentEmployee.LastPayStatus = modEnums.qgPayStatus.qg_PS_Terminated) And vobjEmployeeAEO.LoanAmount > 0 Then
                xcolPayAEOs = New clsPayAEOs
                'this returns the loan deductions from the current employment period
                If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "EmployeeAEO", vobjEmployeeAEO.PKEmployeeAEO, xcolPayAEOs, "") Then
                    For xlngLoop = 1 To xcolPayAEOs.Count
                        If xcolPayAEOs(xlngLoop).FKPay = mObjPay.PKPay Then .Amount = xcolPayAEOs(xlngLoop).Amount - xcolPayAEOs(xlngLoop).AdminCharge
                    Next
                End If
            Else
                ' In all other cases the employee's regular loan deduction is used.
                .Amount = vobjEmployeeAEO.LoanDeduction
            End If
            ' Brought-forward values go through FormatString with the currency format and back to
            ' Double.
            .BFLoanAmount = CDbl(FormatString(CStr(vobjEmployeeAEO.BFLoanAmount), mstr_CURRENCY_FORMAT))
            .BFLoanDeduction = CDbl(FormatString(CStr(vobjEmployeeAEO.BFLoanDeduction), mstr_CURRENCY_FORMAT))
        End With

        ' Returning here keeps control from running into ErrorHandler, which would re-raise with
        ' no error set.
        Return True
ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CopyEmpAEOToPayAEO"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function CopyEmployeeHolidayToPayHoliday(ByVal vdrEmployeeHoliday As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow, ByVal vlngPayPeriod As qgPayPeriodEnum) As Boolean

        Dim objPayHoliday As New clsPayHoliday
        Dim dblHolidayPayCreditsTakenBF As Double
        Dim dblHolidayTakenBF As Double
        Dim dblHolidayPayCreditsAccruedBF As Double
        Dim dblHolidayPayCreditsAdjustmentBF As Double
        Dim drwPayHoliday As dstPayHoliday.tblPayHolidayRow

        dblHolidayPayCreditsTakenBF = 0
        dblHolidayTakenBF = 0
        dblHolidayPayCreditsAccruedBF = 0
        dblHolidayPayCreditsAdjustmentBF = 0

        Dim objClsPayHoliday As New BRASAVEL.clsPayHoliday
        Dim dtPayHoliday As New dstPayHoliday.tblPayHolidayDataTable()

        On Error GoTo ErrorHandler

        ' A holiday-credits absence is merged into the first existing pay holiday by adding its
        ' credits taken. No new row is created.
        If mcolPayHolidays.Count > 0 And vdrEmployeeHoliday.lngenmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayCredits Then
            With mcolPayHolidays.Item(1)
                .HolidayPayCreditsTaken += vdrEmployeeHoliday.dblHolidayPayCreditsTaken
            End With
        Else
            ' Otherwise a new pay holiday is added, and brought-forward totals are taken from the
            ' employee's stored pay holidays.
            objPayHoliday = mcolPayHolidays.Add("")
            With objPayHoliday
                If objClsPayHoliday.GetPayHolidayByFKEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee), dtPayHoliday) Then
                    ' The last row in the table is used.
                    drwPayHoliday = dtPayHoliday(dtPayHoliday.Count - 1)
                    ' Each brought-forward total is that row's brought-forward value plus its own
                    ' period value. For example, 10 brought forward plus 2 taken gives 12.
                    dblHolidayTakenBF = drwPayHoliday.dblBFHolidayTaken + drwPayHoliday.dblHolidayTaken
                    dblHolidayPayCreditsTakenBF = drwPayHoliday.dblBFHolidayPayCreditsTaken + drwPayHoliday.dblHolidayPayCreditsTaken
                    dblHolidayPayCreditsAccruedBF = drwPayHoliday.dblBFHolidayPayCreditsAccrued + drwPayHoliday.dblHolidayPayCreditsAccruedThisPeriod
                    dblHolidayPayCreditsAdjustmentBF = drwPayHoliday.dblBFHolCreditsAdjustment + drwPayHoliday.dblHolidayCreditsAdjustment
                End If
                ' Hours and days fill the taken and allowance fields. Credits zero these and fill
                ' the credit fields instead. Any other absence type sets none of them.
                If vdrEmployeeHoliday.lngenmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayHours Then
                    .HolidayHours = True
                    .HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                    .HolidayTaken = vdrEmployeeHoliday.dblHolidayHoursTaken
                    .BFHolidayTaken = dblHolidayTakenBF
                ElseIf vdrEmployeeHoliday.lngenmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayDays Then
                    .HolidayHours = False
                    .HolsAllowance = gobjGlobalData.CurrentEmployee.HolsAllowance
                    .HolidayTaken = vdrEmployeeHoliday.dblHolidayTaken
                    .BFHolidayTaken = dblHolidayTakenBF
                ElseIf vdrEmployeeHoliday.lngenmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.HolidayCredits Then
                    .HolidayHours = False
                    .HolsAllowance = 0
                    .HolidayTaken = 0
                    .HolidayGPPer = gobjGlobalData.CurrentEmployee.HolidayGPPer()
                    .BFHolidayPayCreditsTaken = dblHolidayPayCreditsTakenBF
                    .BFHolidayPayCreditsAccrued = dblHolidayPayCreditsAccruedBF
                    .BFHolCreditsAdjustment = dblHolidayPayCreditsAdjustmentBF
                    .HolidayPayCreditsTaken = vdrEmployeeHoliday.dblHolidayPayCreditsTaken
                End If
            End With
            objPayHoliday.StartDate = vdrEmployeeHoliday.dtmStartDate

            objPayHoliday.EndDate = vdrEmployeeHoliday.dtmEndDate

            objPayHoliday.FKEmployeeHoliday = vdrEmployeeHoliday.lngPKEmployeeHoliday

            ' FKPay 0 marks the row as not yet linked to a saved pay.
            objPayHoliday.FKPay = 0
        End If
        Return True

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CopyEmployeeHolidayToPayHoliday"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function CopyEmployeeAbsenceToPayAbsence(ByVal vdrEmployeeAbsence As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow) As Boolean

        Dim xobjPayAbsence As New clsPayAbsence

        On Error GoTo ErrorHandler

        CopyEmployeeAbsenceToPayAbsence = True

        xobjPayAbsence = mcolPayAbsences.Add("")
        With xobjPayAbsence
            ' Only the AuthorisedHoliday absence type is flagged as authorised.
            If vdrEmployeeAbsence.lngenmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.AuthorisedHoliday Then
                .AbsenceAuthorised = True
            Else
                .AbsenceAuthorised = False
            End If
            .AbsenceDescription = vdrEmployeeAbsence.strAbsenceDescription
            .AbsenceStartDate = vdrEmployeeAbsence.dtmAbsenceStartDate
            .AbsenceEndDate = vdrEmployeeAbsence.dtmAbsenceEndDate

            .FKEmployeeAbsence = vdrEmployeeAbsence.lngPKEmployeeAbsence
            ' The new pay absence stays unlinked (FKPay 0) until the pay is saved.
            .FKPay = 0
        End With

        Return True

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CopyEmployeeAbsenceToPayAbsence"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Private Function CopyEmpDeductionToPayDeduction(ByRef robjPayDeduction As clsPayAdditionDeduction, ByVal vobjEmployeeDeduction As clsEmployeeAdditionDeduction) As Boolean

        'Added to enable payment to be processed from AdditionDeduction table.
        On Error GoTo ErrorHandler
        With robjPayDeduction
            ' Keys of -1 mark a new unsaved pay deduction with no pay, general ledger or
            ' department assigned.
            .PKPayAdditionDeduction = -1
            .FKPay = -1
            .FKBankAccount = vobjEmployeeDeduction.FKBankAccount
            .FKLUPaymentMethod = vobjEmployeeDeduction.FKLUPaymentMethod
            .FKAdditionDeduction = vobjEmployeeDeduction.FKAdditionDeduction
            .Hours = vobjEmployeeDeduction.Hours
            ' The hours value is kept as given and also converted to Double for NumberOfHours.
            .NumberOfHours = CDbl(vobjEmployeeDeduction.Hours)
            ' Rate and grossed-up amount start at 0, and the amount is copied straight from the
            ' employee's value.
            .Rate = 0

            .Amount = vobjEmployeeDeduction.Value

            .GrossedUpAmount = 0

            .BFLoanAmount = vobjEmployeeDeduction.BFLoanAmount
            .BFLoanDeduction = vobjEmployeeDeduction.BFLoanDeduction
            .FKCustomer = vobjEmployeeDeduction.FKCustomer
            .FKBillingRate = vobjEmployeeDeduction.FKBillingRate
            .PayandBillRef = vobjEmployeeDeduction.PayandBillRef
            .FKGeneralLedger = -1
            .FKDepartment = -1
        End With

        Return True

ErrorHandler:
        ' Errors are re-raised in the same way as in the other copy routines.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CopyEmpDeductionToPayDeduction"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Class
