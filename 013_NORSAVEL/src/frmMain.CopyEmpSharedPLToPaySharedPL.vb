' Builds the shared parental leave records for the current pay from an employee's shared-PL
' settings, and adds the payable amounts to the pay's SharedPL total. It first works out an anchor
' week and the first seven-day leave window. It then finds the previous pay date from earlier
' pays, from last year's pays, or from the pay frequency. Next it walks 39 consecutive weekly
' windows and appends one record to mcolPaySharedPLs for each window that ends after that date and
' on or before the pay date. Each record gets an amount based on average weekly earnings, then is
' flagged not due by the stop-date, start-date and split-day tests. The form's mObjPay,
' mcolPaySharedPLs and AverageWeeklyEarningsSharedPL must be set up before the call, and
' gobjGlobalData.CurrentEmployee is read and may be saved.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports DORVAVO
Imports BELDAVO
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when the one-day start test fails or the employee save returns False, and
    ''' True otherwise. Records are appended to whatever mcolPaySharedPLs already holds.
    ''' LeaveStopDate and AverageWeeklyEarnings are written back to the passed object.
    ''' </summary>
    Public Function CopyEmpSharedPLToPaySharedPL(ByVal vobjEmployeeSharedPL As clsEmployeeSharedPL) As Boolean
        ' Any runtime error jumps to ErrLabel, which re-raises it, so callers get an exception
        ' rather than False.
        On Error GoTo ErrLabel

        Dim lngWeekNo As Integer
        Dim dtWCC As Date
        Dim dtStartDate As Date
        Dim dtEndDate As Date
        Dim dblAdjustedGross As Double
        Dim dblAdjustedGrosstemp As Double
        Dim dblThisPeriodAmount As Double
        Dim dtAWC As Date
        Dim dblBFSplitDaysTaken As Double
        Dim objLastYearPays As clsLastYearPays
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim dtSharedPLStartDate As Date
        Dim dtEndDateTemp As Date
        Dim dtSearchDate As Date
        Dim dtstartdateofpayment As Date
        Dim dtSundayInWeek As Date
        Dim objFrmAverageWeeklyEarnings As frmAverageWeeklyEarnings
        Dim lngSharedPLs As Long
        Dim lngDaysDiff As Long
        Dim objPAYEX As New PAYEX

        Dim tstartdate As Date
        Dim tenddate As Date
        Dim blnAllowed As Boolean
        Dim lngActualExpected As Boolean
        Dim blnLateNotice As Boolean
        Dim dtLateDate As Date
        Dim dtlatestartdate As Date
        Dim strError As String
        Dim dtenddateofpayment As Date
        Dim lngdaysbetween As Long
        Dim strPayFrequency As String
        ' Starts True and is changed only by the one-day start test and by the employee save near
        ' the end.
        Dim blnreturn As Boolean = True

        With vobjEmployeeSharedPL

            'Check leave stopped
            If gobjGlobalData.CurrentEmployee.LeaveDate <> #1/1/1800# And (gobjGlobalData.CurrentEmployee.LeaveDate < .LeaveStopDate Or .LeaveStopDate = #1/1/1800#) Then
                ' An earlier employee leave date replaces the stop date, as does any leave date
                ' when no stop date is set. For example, a leave date three days before the stop
                ' date becomes the new stop date, and this change stays on the passed object.
                .LeaveStopDate = gobjGlobalData.CurrentEmployee.LeaveDate
            End If

            'get WCC datae
            If .Adoption Then
                ' For adoption the anchor is the Sunday on or before the certificate date, because
                ' Weekday with Sunday as first day returns 1 for Sunday. A Wednesday, for example,
                ' steps back three days.
                If .DOBorAdoptionCertIssued <> DateNotDefined() Then
                    dtWCC = .DOBorAdoptionCertIssued
                    Do Until VB.Weekday(dtWCC, FirstDayOfWeek.Sunday) = 1
                        dtWCC = DateAdd(DateInterval.Day, -1, dtWCC)
                    Loop
                End If
                ' Only the adoption path sets this, which later selects the placement-date message
                ' instead of the birth-date one.
                blnAllowed = True

            Else
                ' For a birth the anchor is 105 days (fifteen weeks) before the Sunday on or
                ' before the expected date. If no expected date is defined, dtWCC keeps its
                ' default Date value.
                If .ExpectedDateofBirthOrAdoption <> DateNotDefined() Then
                    dtstartdateofpayment = .ExpectedDateofBirthOrAdoption
                    Do Until VB.Weekday(dtstartdateofpayment, FirstDayOfWeek.Sunday) = 1
                        dtstartdateofpayment = DateAdd(DateInterval.Day, -1, dtstartdateofpayment)
                    Loop
                    dtWCC = DateAdd(DateInterval.Day, -105, dtstartdateofpayment)
                End If


            End If

            If .ActualDateofBirthOrAdoption <> DateNotDefined() Then
                If .ExpectedDateofBirthOrAdoption <> DateNotDefined() Then
                    If .LeaveStartDate <> DateNotDefined() Then
                        ' An entered leave start date takes priority over the actual date, and
                        ' each window covers seven days inclusive (start plus 6).
                        tstartdate = .LeaveStartDate
                    Else
                        tstartdate = .ActualDateofBirthOrAdoption
                    End If

                    tenddate = DateAdd(DateInterval.Day, 6, tstartdate)
                End If

            Else
                ' With no actual date the window starts at the expected date and is marked late
                ' notice, so the first week in range stops the loop with a message.
                tstartdate = .ExpectedDateofBirthOrAdoption
                tenddate = DateAdd(DateInterval.Day, 6, tstartdate)
                blnLateNotice = True

            End If

            'Average Weekly Earnings
            If .AverageWeeklyEarnings > 0 Then
                ' A stored positive value is reused as is, while zero makes the loop calculate it
                ' on the first week it records.
                Me.AverageWeeklyEarningsSharedPL = .AverageWeeklyEarnings
            Else
                Me.AverageWeeklyEarningsSharedPL = 0
            End If

        End With

        With mcolPaySharedPLs

            ' The search date starts one day before the pay date, and the following test treats
            ' 1/1/1800 as meaning no previous pay was found.
            dtSearchDate = mObjPay.PayDate
            dtSearchDate = DateAdd(DateInterval.Day, -1, dtSearchDate)

            'Find the previous pay date for the employee with this pay
            Call FindPreviousPayDate(dtSearchDate, mObjPay.FKEmployee)
            If dtSearchDate = #1/1/1800# Then

                objLastYearPays = New clsLastYearPays
                If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays) Then
                    ' The last item in the returned collection is taken as the latest pay of last
                    ' year.
                    dtSearchDate = objLastYearPays.Item(objLastYearPays.Count).PayDate
                End If

                If dtSearchDate = #1/1/1800# Then

                    objLUPayFrequencys = New clsLUPayFrequencys
                    If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", gobjGlobalData.CurrentEmployee.FKLUPayFrequency, objLUPayFrequencys) Then
                        ' Otherwise the search date steps back one period of the employee's pay
                        ' frequency, so 2-WEEKLY gives the pay date minus 14 days. Any other
                        ' frequency leaves 1/1/1800, which every window end date then passes.
                        Select Case UCase(objLUPayFrequencys.Item(1).PayFrequency)
                            Case Is = "MONTHLY"
                                dtSearchDate = DateAdd(DateInterval.Month, -1, mObjPay.PayDate)
                            Case Is = "WEEKLY"
                                dtSearchDate = DateAdd(DateInterval.Day, -7, mObjPay.PayDate)
                            Case Is = "2-WEEKLY"
                                dtSearchDate = DateAdd(DateInterval.Day, -14, mObjPay.PayDate)
                            Case Is = "4-WEEKLY"
                                dtSearchDate = DateAdd(DateInterval.Day, -28, mObjPay.PayDate)
                            Case Is = "QUARTERLY"
                                dtSearchDate = DateAdd(DateInterval.Month, -3, mObjPay.PayDate)
                            Case Is = "HALF-YEARLY"
                                dtSearchDate = DateAdd(DateInterval.Month, -6, mObjPay.PayDate)
                        End Select
                    End If

                End If
            End If

            'Get the number of parts days already used
            lngSharedPLs = 38
            ' This brought-forward split-day count is read once and shared by every record created
            ' in this call.
            dblBFSplitDaysTaken = SplitDaysTaken("SharedPL")

            ' Iterations 0 to 38 give 39 windows. Only windows ending in the range after
            ' dtSearchDate up to the pay date produce records. For example, with weekly pays 7
            ' days apart, usually just one window qualifies.
            For lngWeekNo = 0 To lngSharedPLs

                If tstartdate <> DateNotDefined() Then
                    If tenddate <= mObjPay.PayDate And tenddate > dtSearchDate Then

                        Call ReturnSundayInWeek(CDate("06/04/2017"), dtSundayInWeek)
                        ' On late notice the first qualifying week shows a message and logs an
                        ' anomaly, then leaves the loop before any record is added.
                        If blnLateNotice Then
                            If blnAllowed Then
                                strError = "To pay Shared PL, an actual Placement Date is required"
                                Call DisplayInformationMessage(strError)
                                Call InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, gobjGlobalData.CurrentEmployee.StaffNo, strError, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            Else
                                strError = "To pay Shared PL, an actual Date of Birth is required"
                                Call DisplayInformationMessage(strError)
                                Call InsertReportPayAnomalyRecord(gobjGlobalData.CurrentEmployee.Surname & ", " & gobjGlobalData.CurrentEmployee.Forenames, gobjGlobalData.CurrentEmployee.StaffNo, strError, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
                            End If
                            Exit For
                        End If


                        'Add a record
                        .Add("")

                        Me.BasicPayAdjustment = vobjEmployeeSharedPL.BasicPayAdjustmentType
                        'SL-508 Completely new calculation - see separate functions
                        If Me.AverageWeeklyEarningsSharedPL = 0 Then
                            ' Earnings are calculated for the week ending six days after the
                            ' Sunday anchor. If the calculation fails, the dialog asks the user
                            ' for the figure. Once the value is non-zero, later weeks skip this
                            ' block.
                            dtAWC = DateAdd(DateInterval.Day, 6, dtWCC)

                            If Not SharedPLCalculateAverageWeeklyEarnings(dblAdjustedGross, dtAWC, mObjPay, False) Then
                                objFrmAverageWeeklyEarnings = New frmAverageWeeklyEarnings
                                objFrmAverageWeeklyEarnings.SearchDate = DateAdd(DateInterval.Day, 6, dtWCC)
                                objFrmAverageWeeklyEarnings.ShowDialog()
                                Me.AverageWeeklyEarningsSharedPL = objFrmAverageWeeklyEarnings.AverageWeeklyEarnings
                                objFrmAverageWeeklyEarnings.Dispose()
                            Else
                                If Me.AverageWeeklyEarningsSharedPL <> -1 Then
                                    Me.AverageWeeklyEarningsSharedPL = dblAdjustedGross
                                End If
                            End If


                        End If


                        ' Links the record to the current pay and resets this period's split days
                        ' to zero.
                        .Item(.Count).FKPay = mObjPay.PKPay
                        .Item(.Count).BFSplitDaysTaken = dblBFSplitDaysTaken
                        .Item(.Count).SplitDaysTakenThisPeriod = 0


                        'CHECK AVERAGE EARNINGS BEFORE CALCULATING PAY
                        If Me.AverageWeeklyEarningsSharedPL < vobjEmployeeSharedPL.LELOfCurrentTaxYear Then
                            .Item(.Count).SharedPLThisPeriodAmount = 0
                            .Item(.Count).SharedPLNotDueReason = "Average weekly earnings are less than the LEL"
                            .Item(.Count).SharedPLNotDue = True
                            .Item(.Count).SharedPLThisPeriodStartDate = tstartdate
                            .Item(.Count).SharedPLThisPeriodEndDate = tenddate

                        Else


                            ' The +0.005 pushes the two-decimal rounding upward. For example,
                            ' earnings of 333.33 give 299.997, then 300.002, which rounds to
                            ' 300.00. Otherwise the amount is dblAdjustedGrosstemp.
                            If Me.AverageWeeklyEarningsSharedPL * 0.9 < dblAdjustedGrosstemp And Me.AverageWeeklyEarningsSharedPL <> 0 Then
                                .Item(.Count).SharedPLThisPeriodAmount = System.Math.Round((Me.AverageWeeklyEarningsSharedPL * 0.9) + 0.005, 2)
                            Else
                                .Item(.Count).SharedPLThisPeriodAmount = dblAdjustedGrosstemp

                            End If
                            dblThisPeriodAmount = .Item(.Count).SharedPLThisPeriodAmount
                            .Item(.Count).SharedPLNotDue = False
                            .Item(.Count).SharedPLThisPeriodStartDate = tstartdate
                            .Item(.Count).SharedPLThisPeriodEndDate = tenddate
                            .Item(.Count).SharedPLNotDueReason = ""

                        End If

                        '---------------------------------------------------
                        'Tests to see if benefits not due
                        If vobjEmployeeSharedPL.LeaveStopDate <> DateNotDefined() And vobjEmployeeSharedPL.LeaveStopDate < tenddate Then
                            'The pay period falls after the date shared PL was stopped
                            .Item(.Count).SharedPLNotDue = True
                            .Item(.Count).SharedPLNotDueReason = "Shared PL benefits were stopped on " & FormatString(vobjEmployeeSharedPL.LeaveStopDate, DateFormat())
                            .Item(.Count).SharedPLThisPeriodAmount = 0

                        ElseIf vobjEmployeeSharedPL.Adoption = False Then

                            ' TEST IF LEAVE IS EQUAL OR LONGER THAN 2 weeks
                            If gobjGlobalData.CurrentEmployee.Gender = 1 Then
                                ' DateDiff counts whole days from the actual birth date to the
                                ' leave start date. Gender 1 needs at least 13 days, so a start
                                ' exactly 13 days later passes.
                                lngDaysDiff = DateDiff(DateInterval.Day, vobjEmployeeSharedPL.ActualDateofBirthOrAdoption, vobjEmployeeSharedPL.LeaveStartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                If lngDaysDiff < 13 Then
                                    .Item(.Count).SharedPLNotDue = True
                                    .Item(.Count).SharedPLNotDueReason = "The leave start date must be 2 weeks after the day the baby was born."
                                    .Item(.Count).SharedPLThisPeriodAmount = 0

                                End If
                            ElseIf gobjGlobalData.CurrentEmployee.Gender = 0 Then
                                lngDaysDiff = DateDiff(DateInterval.Day, vobjEmployeeSharedPL.ActualDateofBirthOrAdoption, vobjEmployeeSharedPL.LeaveStartDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                ' Gender 0 needs at least one day, and failing this test also
                                ' makes the function return False.
                                If lngDaysDiff < 1 Then
                                    dtLateDate = DateAdd(DateInterval.Day, 1, vobjEmployeeSharedPL.ActualDateofBirthOrAdoption)
                                    .Item(.Count).SharedPLNotDue = True
                                    .Item(.Count).SharedPLNotDueReason = "The leave start date must be 1 day after the day the baby was born."
                                    .Item(.Count).SharedPLThisPeriodAmount = 0
                                    blnreturn = False
                                End If
                            End If

                            'IF not adoption and more than 20 split days worked, not due
                            If dblBFSplitDaysTaken > 20 Then
                                .Item(.Count).SharedPLNotDue = True
                                .Item(.Count).SharedPLNotDueReason = "Employee has worked more than 20 Split days."
                                .Item(.Count).SharedPLThisPeriodAmount = 0
                            End If

                            ' Only due records add to the pay's total, which accumulates across
                            ' the weeks recorded in this call.
                            If Not .Item(.Count).SharedPLNotDue Then
                                mObjPay.SharedPL = mObjPay.SharedPL + .Item(.Count).SharedPLThisPeriodAmount
                            End If

                        Else
                            ' If adoption 

                            dtlatestartdate = vobjEmployeeSharedPL.ActualDateofBirthOrAdoption

                            ' A leave start earlier than the actual placement date makes the
                            ' adoption week not due.
                            If vobjEmployeeSharedPL.LeaveStartDate < dtlatestartdate Then
                                .Item(.Count).SharedPLNotDue = True
                                .Item(.Count).SharedPLNotDueReason = "SharedPL after the baby placed date."
                                .Item(.Count).SharedPLThisPeriodAmount = 0

                            End If
                            'If adoption and more than 20 split days worked, not due
                            If dblBFSplitDaysTaken > 20 Then
                                .Item(.Count).SharedPLNotDue = True
                                .Item(.Count).SharedPLNotDueReason = "Employee has worked more than 20 Split days."
                                .Item(.Count).SharedPLThisPeriodAmount = 0

                            End If


                            If Not .Item(.Count).SharedPLNotDue Then
                                mObjPay.SharedPL = mObjPay.SharedPL + .Item(.Count).SharedPLThisPeriodAmount
                            End If

                        End If
                        '------------------------------------------------------

                        .Item(.Count).WeekNo = lngWeekNo + 1

                    End If


                    ' Windows advance on every iteration, even when no record is added, so week
                    ' numbers stay tied to the calendar from the first start date.
                    tstartdate = DateAdd(DateInterval.Day, 7, tstartdate)
                    tenddate = DateAdd(DateInterval.Day, 7, tenddate)
                End If
            Next lngWeekNo

        End With

        If mcolPaySharedPLs.Count > 0 Then


            ' When the collection's last record is week 39, the employee is marked for an
            ' irregular payment. A Sent portal status becomes SendAndUpdate, and the employee is
            ' saved. The save result replaces any earlier return value.
            If mcolPaySharedPLs.Item(mcolPaySharedPLs.Count).WeekNo = 39 Then
                gobjGlobalData.CurrentEmployee.IrregularPayment = True
                If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                    gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
                End If
                blnreturn = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)
            End If
        End If

        ' Writing the earnings back lets the next call reuse them through the positive-value
        ' branch above.
        vobjEmployeeSharedPL.AverageWeeklyEarnings = Me.AverageWeeklyEarningsSharedPL

        CopyEmpSharedPLToPaySharedPL = blnreturn


        Exit Function

ErrLabel:
        ' The source is renamed only when it is the bare project name, so errors already carrying
        ' a more specific source keep it when re-raised.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMain.CopyEmpSharedPLToPaySharedPL"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


End Class
