' Fills a date combo box with the dates the current employee's postponement could start on, for
' the given pay frequency, and preselects one. The window runs from the company's DutyStart, or
' from a later join date, to three months after it. An optional "No postponement" item can sit at
' index 0. The whole-month new-employee case lists only the date at the end of the window.
' Otherwise the company's period schedule for the frequency is loaded through gobjVELRERIX, and
' dates are listed up to a cap in three passes: dates before conDateStart, schedule dates, then
' fixed-step extension dates. The preselected index is the company's postponement setting plus one
' when the marker is present.
Option Explicit On

Imports System
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports BRASAVEL
Imports VELRERIX

Partial Friend Class frmEmployeeChanges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears and refills rcboDate and sets its Tag when the marker is added. vstrPayFrequency is
    ''' matched without regard to case against "WEEKLY", "2-WEEKLY" and "4-WEEKLY"; any other value
    ''' is handled as monthly. Every input comes from gobjGlobalData.CurrentCompany,
    ''' gobjGlobalData.CurrentEmployee and the schedule collections loaded here.
    ''' </summary>
    Private Function PopulateDateCbo(ByVal vstrPayFrequency As String,
                                    ByRef rcboDate As ComboBox) As Date

        ' Any runtime error jumps to PopulateDateCbo_Error and is raised again to the caller;
        ' items already added before the error stay in the combo.
        On Error GoTo PopulateDateCbo_Error

        '**
        '* N.B. This procedure must always posses logic to handle a company with "no postponement" selected
        '*
        '* Postponement of weekly, two-weekly and four-weekly periods, is easier to accommodate
        '* because they have been worked out during set-up time.
        '*
        '* Monthly postponement needs to be worked out on the fly as postponement can be as many
        '* as months.
        '*
        '* For weekly, two-weekly and four-weekly pay periods, the general rule from set-up time
        '* is that we add at least 1 to the postponement weeks i.e postponement weeks will tell us
        '* which week the next legitimate starting period can be found.
        '*
        '* e.g. For postponement of 2 weeks, the next starting period will be the third
        '* period. So we add 1 to 2 to get 3. For postponement of 6 weeks, we do not want the next
        '* starting period to be the 7th week, rather, it should be the 8th week. Hence, we must
        '* add 1 to the 6 to get 7 to know which week the next starting period is.
        '*
        '* Weekly postponement maximum is 6 weeks, versus 2-weekly postponement of 4 weeks maximum and,
        '* four-weekly postponement of 2 weeks maximum. Therefore, the above rule applies to very legitimate
        '* starting period.
        '*
        '**
        Dim intPayCount As Integer
        ' Set only when the "No postponement" marker was added on the join-date path. It chooses
        ' the new-employee cap and the new-employee settings for the preselected index.
        Dim blnIsWholeMonth As Boolean
        ' Set only when the marker was added on the duty-start path. It chooses the company's
        ' standard postponement setting for the preselected index.
        Dim blnNoPostponement As Boolean
        ' True when the first weekly schedule record's PayDate equals its WeekEndDate. For
        ' unaligned companies this raises the weekly cap from 12 to 13.
        Dim blnPayEndWRSched As Boolean
        ' True when the first monthly record's pay date is the last day of its month. The backfill
        ' loop then snaps each stepped date to month end.
        Dim blnIsMonthEnd As Boolean
        Dim intLastDayOfMonth As Integer
        ' Cap on how many dates the three listing passes may add. If neither blnNoPostponement nor
        ' blnIsWholeMonth is set it stays 0, so every intPayCount < lngPostponement test fails and
        ' no dates are listed.
        Dim lngPostponement As Long
        ' Singular objects are the For Each variables of the schedule loops; after a loop ends
        ' each still holds the last record, which the fallback below reads.
        Dim objCoTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCoFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCoWeek As VELRERIX.clsCompanyWeek
        Dim objCoTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim objCoFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim objCoMonths As VELRERIX.clsCompanyMonths
        Dim objCoWeeks As VELRERIX.clsCompanyWeeks
        ' Seed for the backfill pass; in the four-weekly backfill it holds the listed date, one
        ' day after the 28-day cursor.
        Dim dtPayDate As DateTime
        ' Upper bound of the window; dates must be on or before it, apart from the last date the
        ' extension loop can add.
        Dim dtLeadDate As DateTime
        ' Despite its prefix this is a DateTime. It holds the last listed schedule date, or the
        ' last aligned period end, and is the start point of the extension loop. Its default value
        ' counts as unset in the later tests against 1901 and 1800.
        Dim lngLeadDate As DateTime
        Dim dtWkBefWkEnd As DateTime
        ' Period-end date from ReturnStartandEndTaxWeek for aligned companies. After the schedule
        ' loop it keeps the value for the last period examined, whether listed or not.
        Dim dtWkEnding As DateTime
        Dim dtWk1WkEnd As DateTime    'primarily kept to cater for 53-week year insertion (especially for two-weekly alignment)
        ' Number of marker items at the top of the list (0 or 1), added to the company
        ' postponement value to turn it into a combo index.
        Dim intCount As Integer
        ' Current period number from ReturnCurrentPayPeriod; schedule records numbered below it
        ' are skipped.
        Dim intStartPP As Integer
        Dim objCoMonth As VELRERIX.clsCompanyMonth
        ' Stepping cursor for the dates listed before conDateStart, used by all four frequencies
        ' despite its name.
        Dim dtMthBefMthEnd As DateTime

        ' Marker meaning "no date"; a DutyStart or JoinDate equal to it, or to the midnight value
        ' below, is treated as unset and gets no marker item.
        Const conDateNonPos As Date = #1/1/1800#   'default for: if not and startdate <> conDateNonPos
        ' Parsed with CDate at every comparison, so the date it yields follows the current
        ' culture's day and month order.
        Const conDateStart As String = "06/04/2017"

        ' Lower bound of the window: listed dates must fall strictly after this, apart from the
        ' aligned four-weekly and monthly cases. Only the date part is kept.
        dtWk1WkEnd = gobjGlobalData.CurrentCompany.DutyStart.Date

        ' For a company that postpones new employees, an employee who joined after DutyStart gets
        ' a window that starts at the join date instead.
        If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) > CDate2Julian(dtWk1WkEnd) And
            gobjGlobalData.CurrentCompany.PostponeNewEmployees Then
            dtWk1WkEnd = gobjGlobalData.CurrentEmployee.JoinDate
        End If

        ' Example: a lower bound of 15 Jan gives an upper bound of 15 Apr. A 31 Jan start gives 30
        ' Apr, because adding months clamps to the last day of the target month.
        dtLeadDate = DateAdd(DateInterval.Month, 3, dtWk1WkEnd)
        ' Must run before the schedule loops, which skip periods numbered below intStartPP.
        Call ReturnCurrentPayPeriod(vstrPayFrequency, intStartPP)    'get starting pay period number for the pay frequency

        ' Cleared first so repeated calls do not stack items from an earlier frequency or
        ' employee.
        rcboDate.Items.Clear()

        ' Duty-start path: the employee joined on or before DutyStart and the company postpones at
        ' staging. The marker is only offered when DutyStart holds a real date.
        If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) >=
            CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) And
            gobjGlobalData.CurrentCompany.PostponeAssessonStaging Then
            If gobjGlobalData.CurrentCompany.DutyStart <>
                conDateNonPos And
                gobjGlobalData.CurrentCompany.DutyStart <>
                CDate("#12:00:00 AM#") Then    'If CDate not used then always uncomparable for some reason
                ' From here index 0 is the marker, so every later preselected index is shifted up
                ' by one through intCount.
                rcboDate.Items.Add(mstr_NO_POSTPONEMENT)   'Insert "No postponement" in first item i.e. index 0
                ' Tag tells later code that the marker refers to the company's duty start date.
                rcboDate.Tag = mstr_DUTY_START_DATE
                intCount = intCount + 1  'have to accommodate this "No postponement" item with corresponding count
                blnNoPostponement = True
            End If
        Else
            ' Join-date path, taken when the duty-start test fails. The marker needs
            ' PostponeNewEmployees and a real join date.
            If gobjGlobalData.CurrentCompany.PostponeNewEmployees And
                gobjGlobalData.CurrentEmployee.JoinDate <> conDateNonPos And
                gobjGlobalData.CurrentEmployee.JoinDate <> CDate("#12:00:00 AM#") Then  '*
                rcboDate.Items.Add(mstr_NO_POSTPONEMENT)   'Insert "No postponement" in first item i.e. index 0
                ' Tag marks this marker as referring to the employee's join date.
                rcboDate.Tag = mstr_JOIN_DATE
                intCount = intCount + 1
                blnIsWholeMonth = True
            End If
        End If

        ' Whole-month new-employee case: only the upper bound is listed, in fixed dd/MM/yyyy
        ' rather than DateFormat(). The frequency branches below are skipped entirely, so no
        ' schedule is loaded.
        If CDate2Julian(gobjGlobalData.CurrentEmployee.JoinDate) > CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) _
            And gobjGlobalData.CurrentCompany.PostponeNewEmployees And
            gobjGlobalData.CurrentCompany.WholeMonthPostponementOnNewEmp Then

            ' Example: join date 10 Mar gives a lower bound of 10 Mar and this single listed date
            ' of 10 Jun.
            rcboDate.Items.Add(dtLeadDate.ToString("dd/MM/yyyy"))
            intCount = intCount + 1

            ' A date was just added, so the count is at least 1 and the last item, the date, is
            ' selected over any marker.
            If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = rcboDate.Items.Count - 1

        Else

            ' Each branch below follows the same order: set the cap, load the schedule, backfill
            ' before conDateStart, list schedule dates, extend by the period length, then choose
            ' the preselected index.
            Select Case UCase(vstrPayFrequency)
                Case "WEEKLY"
                    ' If loading the weekly schedule fails, listing is skipped. Unlike the other
                    ' frequencies, the extension and selection steps after this If still run.
                    objCoWeeks = New VELRERIX.clsCompanyWeeks
                    If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoWeeks) Then
                        ' Only the first record is checked; the result is assumed to hold for the
                        ' whole schedule.
                        If objCoWeeks(1).PayDate = objCoWeeks(1).WeekEndDate Then
                            blnPayEndWRSched = True                  'pay falls on week end
                        End If
                        ' Caps: 13 weekly dates when pay falls on the week end and periods are not
                        ' aligned to tax periods, otherwise 12; left at 0 when no marker was
                        ' added.
                        If blnNoPostponement Then
                            If blnPayEndWRSched And
                                Not gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then  'pay falls on week end
                                lngPostponement = 13
                            Else
                                lngPostponement = 12
                            End If
                        Else
                            If blnIsWholeMonth Then
                                If blnPayEndWRSched And
                                   Not gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then  'pay falls on week end
                                    lngPostponement = 13
                                Else
                                    lngPostponement = 12
                                End If
                            End If
                        End If
                        ' Backfill runs only for companies whose DutyStart is before conDateStart.
                        ' It lists weekly dates inside the window that fall before conDateStart.
                        If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <
                            CDate2Julian(CDate(conDateStart)) Then
                            If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                ' Aligned seed: the tax week end for the first record's week
                                ' number, moved back one week.
                                Call ReturnStartandEndTaxWeek(objCoWeeks(1).WeekNumber, dtWkBefWkEnd, dtWkEnding, "Weekly")    'first week of company out of however number of weeks company is initialized with
                                dtWkEnding = DateAdd(DateInterval.WeekOfYear, -1, dtWkEnding) 'used to make weekend 1 dbyysday prior to first taxweek end
                                dtPayDate = dtWkEnding
                                dtMthBefMthEnd = dtPayDate
                            Else
                                dtPayDate = objCoWeeks(1).PayDate               '1 represents week number.
                                dtMthBefMthEnd = dtPayDate
                            End If
                            ' Steps back whole weeks until strictly before DutyStart, keeping the
                            ' seed's weekday. Example: DutyStart Wed 1 Mar and a seed of Fri 10
                            ' Mar gives 3 Mar, then 24 Feb, where the loop stops.
                            Do While CDate2Julian(dtMthBefMthEnd) >= CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) 'Go to beginning of tax year.
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, -7, dtMthBefMthEnd)
                            Loop
                            ' Steps forward a week at a time until reaching conDateStart. Only
                            ' stepped dates after the lower bound, within the upper bound, under
                            ' the cap and before conDateStart are listed. From 24 Feb the first
                            ' candidate is 3 Mar.
                            Do While CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart))
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, 7, dtMthBefMthEnd)
                                If CDate2Julian(dtMthBefMthEnd) <= CDate2Julian(dtLeadDate) _
                                    And CDate2Julian(dtMthBefMthEnd) > CDate2Julian(dtWk1WkEnd) _
                                And intPayCount < lngPostponement _
                                And CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart)) Then

                                    rcboDate.Items.Add(FormatString(dtMthBefMthEnd, DateFormat()))
                                    intPayCount = intPayCount + 1

                                End If
                            Loop
                        End If
                        ' Lists schedule weeks from the current period on, skipping week 53.
                        For Each objCoWeek In objCoWeeks.CollectionObj
                            If objCoWeek.WeekNumber >= intStartPP And
                                objCoWeek.WeekNumber <> 53 Then
                                If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                    ' Aligned companies list the tax week end moved back one week
                                    ' rather than the stored pay date; the lower bound is
                                    ' exclusive.
                                    Call ReturnStartandEndTaxWeek(objCoWeek.WeekNumber, dtWkBefWkEnd, dtWkEnding, "Weekly")    'first week of company out of however number of weeks company is initialized with
                                    dtWkEnding = DateAdd(DateInterval.WeekOfYear, -1, dtWkEnding) 'used to make weekend 1 dbyysday prior to first taxweek end
                                    If CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(dtWkEnding) > CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then
                                        ' With the marker at index 0, Items(intPayCount) is the
                                        ' marker before any date is listed and the last listed
                                        ' date afterwards. A period end equal to the previous one
                                        ' is therefore not added twice.
                                        If rcboDate.Items.Count > 0 Then
                                            If rcboDate.Items(intPayCount) = mstr_NO_POSTPONEMENT Then        'rearranged this if block else nothing will get into the combo.
                                                rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                intPayCount = intPayCount + 1
                                            Else
                                                If rcboDate.Items(intPayCount) <> dtWkEnding Then
                                                    rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                    intPayCount = intPayCount + 1
                                                End If
                                            End If
                                        Else
                                            rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))  'rearranged this if block else nothing will get into the combo.
                                            intPayCount = intPayCount + 1
                                        End If
                                    End If
                                Else
                                    ' Unaligned companies list the stored PayDate. Each listed
                                    ' date becomes lngLeadDate, the start point for the extension
                                    ' loop.
                                    If CDate2Julian(objCoWeek.PayDate) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(objCoWeek.PayDate) > CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then  'used to check weekend prior to simulate existing version of three-year time period
                                        rcboDate.Items.Add(FormatString(objCoWeek.PayDate, DateFormat()))
                                        intPayCount = intPayCount + 1
                                        lngLeadDate = objCoWeek.PayDate
                                    End If
                                End If
                            End If
                        Next objCoWeek
                    End If
                    ' Aligned: extension starts from the last period end examined. Unaligned with
                    ' nothing listed: it falls back to the last schedule record's PayDate when
                    ' that is within the upper bound.
                    If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                        lngLeadDate = dtWkEnding
                    Else
                        If CDate(lngLeadDate) < #1/1/1901# AndAlso objCoWeek IsNot Nothing AndAlso
                            CDate2Julian(objCoWeek.PayDate) <= CDate2Julian(dtLeadDate) Then
                            lngLeadDate = objCoWeek.PayDate
                        End If
                    End If
                    ' With no usable start point, nothing is extended and the first item is
                    ' selected.
                    If Not IsDate(lngLeadDate) Or CDate(lngLeadDate) < #1/1/1800# Then
                        If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                    Else

                        ' Extension fills the list up to the cap, one week at a time. The bound is
                        ' tested before each step, so one date past the upper bound can be added.
                        ' Example: start 8 Apr, bound 15 Apr adds 15 Apr and then 22 Apr.
                        If intPayCount < lngPostponement And
                            CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) Then
                            Do Until intPayCount >= lngPostponement Or
                                CDate2Julian(lngLeadDate) > CDate2Julian(dtLeadDate)
                                lngLeadDate = DateAdd(DateInterval.WeekOfYear, 1, lngLeadDate)
                                rcboDate.Items.Add(FormatString(lngLeadDate, DateFormat()))
                                intPayCount = intPayCount + 1
                            Loop
                            If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                        End If
                    End If

                    ' Preselects WeeklyPostponement + intCount. Example: marker plus 4 dates (5
                    ' items) with WeeklyPostponement 2 gives index 3, the third date. A target of
                    ' 5 selects the last item, and a target above 5 falls back to index 0.
                    If blnNoPostponement Then
                        If gobjGlobalData.CurrentCompany.WeeklyPostponement + CInt(intCount) <= rcboDate.Items.Count Then
                            If gobjGlobalData.CurrentCompany.WeeklyPostponement + CInt(intCount) = rcboDate.Items.Count Then
                                rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                            ElseIf gobjGlobalData.CurrentCompany.WeeklyPostponement + CInt(intCount) <= rcboDate.Items.Count - 1 Then
                                rcboDate.SelectedIndex = gobjGlobalData.CurrentCompany.WeeklyPostponement + CInt(intCount)
                            Else
                                rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                            End If
                        Else
                            If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                        End If
                    Else
                        ' Join-date marker: the same rule using WeeklyPostponementNewEmp.
                        If blnIsWholeMonth Then
                            If gobjGlobalData.CurrentCompany.WeeklyPostponementNewEmp + CInt(intCount) <= rcboDate.Items.Count Then
                                If gobjGlobalData.CurrentCompany.WeeklyPostponementNewEmp + CInt(intCount) = rcboDate.Items.Count Then
                                    rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                Else
                                    rcboDate.SelectedIndex = gobjGlobalData.CurrentCompany.WeeklyPostponementNewEmp + CInt(intCount)
                                End If
                            Else
                                If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                            End If
                        End If
                    End If
                Case "2-WEEKLY"
                    ' Two-weekly schedules are read from week 2 when no current period was
                    ' returned.
                    If intStartPP = 0 Then intStartPP = 2
                    ' Cap of 6 two-weekly dates when a marker was added, otherwise 0.
                    If blnNoPostponement Then
                        lngPostponement = 6
                    Else
                        If blnIsWholeMonth Then
                            lngPostponement = 6
                        End If
                    End If
                    objCoTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                    ' If loading the schedule fails, this branch lists and selects nothing. All
                    ' later two-weekly steps sit inside this If.
                    If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoTwoWeeks) Then
                        If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <
                            CDate2Julian(CDate(conDateStart)) Then
                            If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                ' Aligned seed: the two-weekly tax period end for the first
                                ' record, moved back two weeks.
                                Call ReturnStartandEndTaxWeek(objCoTwoWeeks(1).WeekNumber, dtWkBefWkEnd, dtWkEnding, "2-weekly")    'first week of company out of however number of weeks company is initialized with
                                dtWkEnding = DateAdd(DateInterval.WeekOfYear, -2, dtWkEnding) 'used to make weekend 1 dbyysday prior to first taxweek end
                                dtPayDate = dtWkEnding
                                dtMthBefMthEnd = dtPayDate
                            Else
                                dtPayDate = objCoTwoWeeks(1).PayDate               '1 represents week number.
                                dtMthBefMthEnd = dtPayDate
                            End If
                            ' Same backfill as weekly with 14-day steps: back to before DutyStart,
                            ' then forward, listing in-window dates before conDateStart.
                            Do While CDate2Julian(dtMthBefMthEnd) >= CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) 'Go to beginning of tax year.
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, -14, dtMthBefMthEnd)
                            Loop
                            Do While CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart))
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, 14, dtMthBefMthEnd)
                                If CDate2Julian(dtMthBefMthEnd) <= CDate2Julian(dtLeadDate) _
                                    And CDate2Julian(dtMthBefMthEnd) > CDate2Julian(dtWk1WkEnd) _
                                And intPayCount < lngPostponement _
                                And CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart)) Then

                                    rcboDate.Items.Add(FormatString(dtMthBefMthEnd, DateFormat()))
                                    intPayCount = intPayCount + 1

                                End If
                            Loop
                        End If
                        ' Lists two-weekly periods from intStartPP on, skipping week 54; each
                        ' aligned period end is moved back two weeks.
                        For Each objCoTwoWeek In objCoTwoWeeks.CollectionObj
                            If objCoTwoWeek.WeekNumber >= intStartPP And
                                objCoTwoWeek.WeekNumber <> 54 Then
                                If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                    Call ReturnStartandEndTaxWeek(objCoTwoWeek.WeekNumber, dtWkBefWkEnd, dtWkEnding, "2-weekly")      'This fx seems unreliable: week 1 does not have a pay date so week 2 gets weekend 7 days before weekend 1
                                    dtWkEnding = DateAdd(DateInterval.WeekOfYear, -2, dtWkEnding) 'used to make weekend 1 dbyysday prior to first taxweek end
                                    If CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(dtWkEnding) > CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then
                                        ' Same duplicate guard as weekly, keyed on
                                        ' Items(intPayCount).
                                        If rcboDate.Items.Count > 0 Then
                                            If rcboDate.Items(intPayCount) = mstr_NO_POSTPONEMENT Then
                                                rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                intPayCount = intPayCount + 1
                                            Else
                                                If rcboDate.Items(intPayCount) <> dtWkEnding Then
                                                    rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                    intPayCount = intPayCount + 1
                                                End If
                                            End If
                                        Else
                                            rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                            intPayCount = intPayCount + 1
                                        End If
                                    End If
                                Else
                                    ' Unaligned: lists the stored pay date and records it as the
                                    ' extension start.
                                    If CDate2Julian(objCoTwoWeek.PayDate) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(objCoTwoWeek.PayDate) > CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then  'used to check weekend prior to simulate existing version of three-year time period
                                        rcboDate.Items.Add(FormatString(objCoTwoWeek.PayDate, DateFormat()))
                                        intPayCount = intPayCount + 1
                                        lngLeadDate = objCoTwoWeek.PayDate
                                    End If
                                End If
                            End If
                        Next objCoTwoWeek
                        ' Aligned takes the last period end. Unaligned with nothing listed falls
                        ' back to the last record's PayDate within the upper bound.
                        If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                            lngLeadDate = dtWkEnding
                        Else
                            If CDate(lngLeadDate) < #1/1/1901# And
                                CDate2Julian(objCoTwoWeek.PayDate) <= CDate2Julian(dtLeadDate) Then
                                lngLeadDate = objCoTwoWeek.PayDate
                            End If
                        End If

                        If Not IsDate(lngLeadDate) Or CDate(lngLeadDate) < #1/1/1800# Then
                            If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                        Else
                            ' Extends in two-week steps up to the cap; as with weekly, the last
                            ' step can pass the upper bound.
                            If intPayCount < lngPostponement And
                                CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) Then

                                Do Until intPayCount >= lngPostponement Or
                                    CDate2Julian(lngLeadDate) > CDate2Julian(dtLeadDate)
                                    lngLeadDate = DateAdd(DateInterval.WeekOfYear, 2, lngLeadDate)
                                    rcboDate.Items.Add(FormatString(lngLeadDate, DateFormat()))
                                    intPayCount = intPayCount + 1
                                Loop
                                If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0

                            End If
                        End If

                        ' The setting is divided by 2 with floating division to turn weeks into
                        ' two-weekly periods. Example: 4 weeks with the marker gives 2 + 1 = 3. An
                        ' odd value like 3 gives 2.5, which CInt rounds to even, selecting index
                        ' 2.
                        If blnNoPostponement Then
                            If gobjGlobalData.CurrentCompany.TwoWeeklyPostponement / 2 + CInt(intCount) <= rcboDate.Items.Count Then
                                If gobjGlobalData.CurrentCompany.TwoWeeklyPostponement / 2 + CInt(intCount) = rcboDate.Items.Count Then
                                    rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                ElseIf gobjGlobalData.CurrentCompany.TwoWeeklyPostponement / 2 + CInt(intCount) <= rcboDate.Items.Count - 1 Then
                                    rcboDate.SelectedIndex = CInt(gobjGlobalData.CurrentCompany.TwoWeeklyPostponement / 2 + CInt(intCount))
                                Else
                                    rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                End If
                            Else
                                If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                            End If
                        Else
                            ' Join-date marker: the same rule using TwoWeeklyPostponementNewEmp.
                            If blnIsWholeMonth Then
                                If gobjGlobalData.CurrentCompany.TwoWeeklyPostponementNewEmp / 2 + CInt(intCount) <= rcboDate.Items.Count Then
                                    If gobjGlobalData.CurrentCompany.TwoWeeklyPostponementNewEmp / 2 + CInt(intCount) = rcboDate.Items.Count Then
                                        rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                    ElseIf gobjGlobalData.CurrentCompany.TwoWeeklyPostponementNewEmp / 2 + CInt(intCount) <= rcboDate.Items.Count - 1 Then
                                        rcboDate.SelectedIndex = CInt(gobjGlobalData.CurrentCompany.TwoWeeklyPostponementNewEmp / 2 + CInt(intCount))
                                    Else
                                        rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                    End If
                                Else
                                    If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                                End If
                            End If
                        End If
                    End If
                Case "4-WEEKLY"
                    ' Cap of 3 four-weekly dates when a marker was added, otherwise 0.
                    If blnNoPostponement Then
                        lngPostponement = 3
                    Else
                        If blnIsWholeMonth Then
                            lngPostponement = 3
                        End If
                    End If
                    objCoFourWeeks = New VELRERIX.clsCompanyFourWeeks
                    ' If loading the schedule fails, nothing is listed or selected for
                    ' four-weekly.
                    If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoFourWeeks) Then
                        If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <
                            CDate2Julian(CDate(conDateStart)) Then
                            If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                ' Unlike weekly and two-weekly, the aligned seed is the tax period
                                ' end itself, not moved back.
                                Call ReturnStartandEndTaxWeek(objCoFourWeeks(1).WeekNumber, dtWkBefWkEnd, dtWkEnding, "4-weekly")    'first week of company out of however number of weeks company is initialized with
                                dtPayDate = dtWkEnding
                                dtMthBefMthEnd = dtPayDate
                            Else
                                dtPayDate = objCoFourWeeks(1).PayDate               '1 represents week number.
                                dtMthBefMthEnd = dtPayDate
                            End If
                            ' Backfill with 28-day steps; each listed date is the cursor plus one
                            ' day.
                            Do While CDate2Julian(dtMthBefMthEnd) >= CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) 'Go to beginning of tax year.
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, -28, dtMthBefMthEnd)
                            Loop
                            Do While CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart))
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, 28, dtMthBefMthEnd)
                                If CDate2Julian(dtMthBefMthEnd) <= CDate2Julian(dtLeadDate) _
                                    And CDate2Julian(dtMthBefMthEnd) > CDate2Julian(dtWk1WkEnd) _
                                    And intPayCount < lngPostponement _
                                    And CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart)) Then
                                    ' The extra day applies to the listed date only, so every later
                                    ' 28-day step keeps to the schedule.
                                    dtPayDate = DateAdd(DateInterval.Day, +1, dtMthBefMthEnd)
                                    rcboDate.Items.Add(FormatString(dtPayDate, DateFormat()))
                                    intPayCount = intPayCount + 1
                                End If
                            Loop
                        End If
                        ' Lists four-weekly periods from intStartPP on, skipping week 54. Aligned
                        ' period ends are moved back four weeks, and here the lower bound is
                        ' inclusive (>=).
                        For Each objCoFourWeek In objCoFourWeeks.CollectionObj
                            If objCoFourWeek.WeekNumber >= intStartPP And
                                objCoFourWeek.WeekNumber <> 54 Then
                                If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                    Call ReturnStartandEndTaxWeek(objCoFourWeek.WeekNumber, dtWkBefWkEnd, dtWkEnding, "4-weekly")    'first week of company out of however number of weeks company is initialized with
                                    dtWkEnding = DateAdd(DateInterval.WeekOfYear, -4, dtWkEnding) 'used to make weekend 1 dbyysday prior to first taxweek end
                                    If CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(dtWkEnding) >= CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then
                                        ' Same duplicate guard as the other frequencies.
                                        If rcboDate.Items.Count > 0 Then
                                            If rcboDate.Items(intPayCount) = mstr_NO_POSTPONEMENT Then
                                                rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                intPayCount = intPayCount + 1
                                            Else
                                                If rcboDate.Items(intPayCount) <> dtWkEnding Then
                                                    rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                    intPayCount = intPayCount + 1
                                                End If
                                            End If
                                        Else
                                            rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                            intPayCount = intPayCount + 1
                                        End If
                                    End If
                                Else
                                    ' Unaligned: lists stored pay dates with an exclusive lower
                                    ' bound and records the extension start.
                                    If CDate2Julian(objCoFourWeek.PayDate) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(objCoFourWeek.PayDate) > CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then  'used to check weekend prior to simulate existing version of three-year time period
                                        rcboDate.Items.Add(FormatString(objCoFourWeek.PayDate, DateFormat()))
                                        intPayCount = intPayCount + 1
                                        lngLeadDate = objCoFourWeek.PayDate
                                    End If
                                End If
                            End If
                        Next objCoFourWeek
                        ' Aligned takes the last period end. Unaligned with nothing listed falls
                        ' back to the last record's PayDate within the upper bound.
                        If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                            lngLeadDate = dtWkEnding
                        Else
                            If CDate(lngLeadDate) < #1/1/1901# And
                                CDate2Julian(objCoFourWeek.PayDate) <= CDate2Julian(dtLeadDate) Then
                                lngLeadDate = objCoFourWeek.PayDate
                            End If
                        End If
                        If Not IsDate(lngLeadDate) Or CDate(lngLeadDate) < #1/1/1800# Then
                            ' An unset or earlier date is replaced by the marker, which the
                            ' next test then treats as unset.
                            lngLeadDate = #1/1/1800#  'cater for all types of users in global tax scenario including those users with no employees
                        End If
                        ' Uses <= because of the marker assignment above, so an unset start
                        ' selects index 0 instead of extending.
                        If Not IsDate(lngLeadDate) Or CDate(lngLeadDate) <= #1/1/1800# Then
                            If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                        Else
                            ' Extends in four-week steps up to the cap of 3.
                            If intPayCount < lngPostponement And
                                CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) Then

                                Do Until intPayCount >= lngPostponement Or
                                    CDate2Julian(lngLeadDate) > CDate2Julian(dtLeadDate)
                                    lngLeadDate = DateAdd(DateInterval.WeekOfYear, 4, lngLeadDate)
                                    rcboDate.Items.Add(FormatString(lngLeadDate, DateFormat()))
                                    intPayCount = intPayCount + 1
                                Loop
                                If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0

                            End If
                        End If
                        ' The setting is divided by 4 to turn weeks into four-weekly periods.
                        ' Example: 8 weeks with the marker gives index 3; a target above the item
                        ' count falls back to index 0.
                        If blnNoPostponement Then
                            If gobjGlobalData.CurrentCompany.FourWeeklyPostponement / 4 + CInt(intCount) <= rcboDate.Items.Count Then
                                If gobjGlobalData.CurrentCompany.FourWeeklyPostponement / 4 + CInt(intCount) = rcboDate.Items.Count Then
                                    rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                ElseIf gobjGlobalData.CurrentCompany.FourWeeklyPostponement / 4 + CInt(intCount) <= rcboDate.Items.Count - 1 Then
                                    rcboDate.SelectedIndex = CInt(gobjGlobalData.CurrentCompany.FourWeeklyPostponement / 4 + CInt(intCount))
                                Else
                                    rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                End If
                            Else
                                If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                            End If
                        Else
                            ' Join-date marker: the same rule using FourWeeklyPostponementNewEmp.
                            If blnIsWholeMonth Then
                                If gobjGlobalData.CurrentCompany.FourWeeklyPostponementNewEmp / 4 + CInt(intCount) <= rcboDate.Items.Count Then
                                    If gobjGlobalData.CurrentCompany.FourWeeklyPostponementNewEmp / 4 + CInt(intCount) = rcboDate.Items.Count Then
                                        rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                    ElseIf gobjGlobalData.CurrentCompany.FourWeeklyPostponementNewEmp / 4 + CInt(intCount) <= rcboDate.Items.Count - 1 Then
                                        rcboDate.SelectedIndex = CInt(gobjGlobalData.CurrentCompany.FourWeeklyPostponementNewEmp / 4 + CInt(intCount))
                                    Else
                                        rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                    End If
                                Else
                                    If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                                End If
                            End If
                        End If
                    End If
                Case Else
                    ' Monthly cap of 3 dates when a marker was added, otherwise 0.
                    If blnNoPostponement Then
                        lngPostponement = 3
                    Else
                        If blnIsWholeMonth Then
                            lngPostponement = 3
                        End If
                    End If
                    objCoMonths = New VELRERIX.clsCompanyMonths
                    ' If loading the monthly schedule fails, nothing is listed or selected.
                    If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoMonths) Then
                        If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <
                            CDate2Julian(CDate(conDateStart)) Then
                            If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                ' Checks whether the first record's pay date is its month's last
                                ' day, so the backfill can keep dates on month ends.
                                intLastDayOfMonth = LastDayOfMonth(Month(objCoMonths(1).PayDate).ToString(), IsLeapYear(Year(objCoMonths(1).PayDate)))
                                If intLastDayOfMonth = DateAndTime.Day(objCoMonths(1).PayDate) Then
                                    blnIsMonthEnd = True
                                Else
                                    blnIsMonthEnd = False
                                End If
                                ' Aligned seed: the tax month end moved back one month, date part
                                ' only, then one day later.
                                Call ReturnStartandEndTaxWeek(objCoMonths(1).MonthNumber, dtWkBefWkEnd, dtWkEnding, "Monthly")    'first week of company out of however number of weeks company is initialized with
                                ' Only the date part is kept.
                                dtMthBefMthEnd = DateAdd(DateInterval.Month, -1, dtWkEnding).Date 'used to make weekend 1 dbyysday prior to first taxweek end
                                dtPayDate = dtMthBefMthEnd
                                dtMthBefMthEnd = DateAdd(DateInterval.Day, 1, dtPayDate)
                            Else
                                ' Unaligned: the same month-end check, with the seed set to the
                                ' first pay date moved back one month.
                                intLastDayOfMonth = LastDayOfMonth(Month(objCoMonths(1).PayDate).ToString(), IsLeapYear(Year(objCoMonths(1).PayDate)))
                                If intLastDayOfMonth = DateAndTime.Day(objCoMonths(1).PayDate) Then
                                    blnIsMonthEnd = True
                                Else
                                    blnIsMonthEnd = False
                                End If
                                dtPayDate = DateAdd(DateInterval.Month, -1, objCoMonths(1).PayDate).Date   '1 represents month number.
                                dtMthBefMthEnd = dtPayDate
                            End If
                            ' Steps back whole months while still after DutyStart. This compares
                            ' the DateTime values directly, so a time of day on DutyStart counts.
                            Do While dtMthBefMthEnd > gobjGlobalData.CurrentCompany.DutyStart     'go to start of company or tax-year
                                dtMthBefMthEnd = DateAdd(DateInterval.Month, -1, dtMthBefMthEnd).Date
                            Loop
                            ' Steps forward a month at a time while on or before conDateStart,
                            ' which is inclusive unlike the other frequencies. Listed dates must
                            ' still be strictly before it.
                            Do While CDate2Julian(dtMthBefMthEnd) <= CDate2Julian(CDate(conDateStart))
                                dtMthBefMthEnd = DateAdd(DateInterval.Month, 1, dtMthBefMthEnd)
                                ' Month-end schedules are snapped back to the last day, because
                                ' adding a month to 28 Feb gives 28 Mar. Here it becomes 31 Mar.
                                ' The date is rebuilt from a day/month/year string, so parsing
                                ' follows the current culture.
                                If blnIsMonthEnd Then
                                    intLastDayOfMonth = LastDayOfMonth(Month(dtMthBefMthEnd.ToString()), IsLeapYear(Year(dtMthBefMthEnd)))
                                    dtMthBefMthEnd = intLastDayOfMonth & "/" & Month(dtMthBefMthEnd) & "/" & Year(dtMthBefMthEnd)
                                End If
                                If CDate2Julian(dtMthBefMthEnd) <= CDate2Julian(dtLeadDate) _
                                    And CDate2Julian(dtMthBefMthEnd) > CDate2Julian(dtWk1WkEnd) _
                                    And intPayCount < lngPostponement _
                                And CDate2Julian(dtMthBefMthEnd) < CDate2Julian(CDate(conDateStart)) Then
                                    rcboDate.Items.Add(FormatString(dtMthBefMthEnd, DateFormat()))
                                    intPayCount = intPayCount + 1
                                End If
                            Loop
                        End If
                        ' Lists months from intStartPP on; no month number is excluded. Aligned
                        ' month ends use an inclusive lower bound.
                        For Each objCoMonth In objCoMonths.CollectionObj
                            If objCoMonth.MonthNumber >= intStartPP Then
                                If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                                    Call ReturnStartandEndTaxWeek(objCoMonth.MonthNumber, dtWkBefWkEnd, dtWkEnding, "Monthly")    'first week of company out of however number of weeks company is initialized with
                                    dtWkEnding = DateAdd(DateInterval.Month, -1, dtWkEnding) 'used to make weekend 1 dbyysday prior to first taxweek end
                                    If CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(dtWkEnding) >= CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then
                                        ' Same duplicate guard keyed on Items(intPayCount).
                                        If rcboDate.Items.Count > 0 Then
                                            If rcboDate.Items(intPayCount) = mstr_NO_POSTPONEMENT Then
                                                rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                intPayCount = intPayCount + 1
                                            Else
                                                If rcboDate.Items(intPayCount) <> dtWkEnding Then
                                                    rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                                    intPayCount = intPayCount + 1
                                                End If
                                            End If
                                        Else
                                            rcboDate.Items.Add(FormatString(dtWkEnding, DateFormat()))
                                            intPayCount = intPayCount + 1
                                        End If
                                    End If
                                Else
                                    ' Unaligned: lists stored pay dates and records the extension
                                    ' start.
                                    If CDate2Julian(objCoMonth.PayDate) <= CDate2Julian(dtLeadDate) _
                                        And CDate2Julian(objCoMonth.PayDate) > CDate2Julian(dtWk1WkEnd) _
                                        And intPayCount < lngPostponement Then  'used to check weekend prior to simulate existing version of three-year time period
                                        rcboDate.Items.Add(FormatString(objCoMonth.PayDate, DateFormat()))
                                        intPayCount = intPayCount + 1
                                        lngLeadDate = objCoMonth.PayDate
                                    End If
                                End If
                            End If
                        Next objCoMonth
                        ' Unaligned with nothing listed falls back to the pay date of
                        ' objCoMonths(12), not the loop variable, when that is within the upper
                        ' bound.
                        If gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod Then
                            lngLeadDate = dtWkEnding
                        Else
                            If CDate(lngLeadDate) < #1/1/1901# And
                                CDate2Julian(objCoMonths(12).PayDate) <= CDate2Julian(dtLeadDate) Then
                                lngLeadDate = objCoMonths(12).PayDate
                            End If
                        End If

                        ' Extension runs only from a start point after the 1800 marker.
                        If IsDate(lngLeadDate) And CDate(lngLeadDate) > #1/1/1800# Then
                            If intPayCount < lngPostponement And
                                CDate2Julian(dtWkEnding) <= CDate2Julian(dtLeadDate) Then
                                Do Until intPayCount >= lngPostponement Or
                                    CDate2Julian(lngLeadDate) > CDate2Julian(dtLeadDate)
                                    ' The step is the length of the month holding the day after
                                    ' the start, so month ends stay month ends. Example: from 31
                                    ' Jan, 1 Feb gives 28 days and 28 Feb. From 28 Feb, 1 Mar
                                    ' gives 31 days and 31 Mar. From 15 Jan the step is 31 days,
                                    ' giving 15 Feb.
                                    lngLeadDate = DateAdd(DateInterval.Day,
                                                           Date.DaysInMonth(Year(lngLeadDate),
                                                                            Month(DateAdd(DateInterval.Day,
                                                                                          +1,
                                                                                          lngLeadDate))),
                                                           lngLeadDate)
                                    rcboDate.Items.Add(FormatString(lngLeadDate, DateFormat()))
                                    intPayCount = intPayCount + 1
                                Loop
                                If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                            End If
                        End If
                        ' Preselects MonthlyPostponement + intCount only if that index exists;
                        ' otherwise the earlier selection stays.
                        If blnNoPostponement Then
                            If gobjGlobalData.CurrentCompany.MonthlyPostponement + CInt(intCount) < rcboDate.Items.Count Then
                                rcboDate.SelectedIndex = gobjGlobalData.CurrentCompany.MonthlyPostponement + CInt(intCount)
                            End If
                        Else
                            If blnIsWholeMonth Then
                                ' Reached only when the join date is not after DutyStart, since
                                ' the whole-month branch above takes the other case.
                                ' PostponeAllNewEmps then sets the index instead of
                                ' MonthlyPostponementNewEmp.
                                If gobjGlobalData.CurrentCompany.WholeMonthPostponementOnNewEmp = True Then
                                    If gobjGlobalData.CurrentCompany.PostponeAllNewEmps + CInt(intCount) <= rcboDate.Items.Count Then
                                        If gobjGlobalData.CurrentCompany.PostponeAllNewEmps + CInt(intCount) = rcboDate.Items.Count Then
                                            rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                        Else
                                            rcboDate.SelectedIndex = gobjGlobalData.CurrentCompany.PostponeAllNewEmps + CInt(intCount)
                                        End If
                                    Else
                                        If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                                    End If
                                Else
                                    ' Same index rule as the other frequencies: equal to the count
                                    ' selects the last item, more than the count selects index 0.
                                    If gobjGlobalData.CurrentCompany.MonthlyPostponementNewEmp + CInt(intCount) <= rcboDate.Items.Count Then
                                        If gobjGlobalData.CurrentCompany.MonthlyPostponementNewEmp + CInt(intCount) = rcboDate.Items.Count Then
                                            rcboDate.SelectedIndex = rcboDate.Items.Count - 1
                                        Else
                                            rcboDate.SelectedIndex = gobjGlobalData.CurrentCompany.MonthlyPostponementNewEmp + CInt(intCount)
                                        End If
                                    Else
                                        If rcboDate.Items.Count > 0 Then rcboDate.SelectedIndex = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
            End Select

        End If

        ' An empty list leaves the user nothing to choose. This method only disables the combo and
        ' never re-enables it.
        If rcboDate.Items.Count = 0 Then
            rcboDate.Enabled = False
        End If

' Normal completion leaves here so the handler below is not run.
PopulateDateCbo_Exit:
        Exit Function

PopulateDateCbo_Error:
        ' Only errors raised with source NORSAVEL are renamed to this method. Errors from other
        ' components keep their own source before being raised again.
        If UCase(Err.Source) = "NORSAVEL" Then
            ' Errors raised by NORSAVEL are renamed to this method so their source is more
            ' specific.
            Err.Source = "frmEmployeeChanges.PopulateDateCbo"

        End If
        ' Raised again with the same number and description, so callers see the original error,
        ' with the source renamed only for NORSAVEL.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function


End Class
