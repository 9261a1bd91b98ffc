' Builds a company's payroll calendar rows and default settings during an employee CSV import. The
' monthly generator rewrites the pay date, period end and period start of each month in a
' collection that already exists. Every month after the first is derived from the stored dates of
' the month numbered one less, so the dates chain when items arrive in ascending month order. The
' weekly, two-weekly and four-weekly generators step fixed day counts from a pay date and period
' end date passed as strings. Each generator inserts every period as soon as its dates are set,
' through a wrapper around gobjVELRERIX.TorteTecInsertEntity that raises any error again rather
' than returning False. A separate routine inserts twelve EOYTotal rows for a company, and
' SetDefaultValues copies settings from a DefaultCompany record onto a new company, its extension
' and its P35 details.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports NORSAVEL.modGeneric

Partial Friend Class frmCSVEmployeeImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each month's pay date is the first day matching vlngWeekday on or after the 1st of the
    ''' month, moved on vlngWeekNumber whole weeks. Weekday is called with vbSunday, so 1 is Sunday
    ''' and 7 is Saturday. The period end day comes from the day in vstrPayPeriodEndDate, fitted to
    ''' the month's length. The function returns True whatever happens; an insert error leaves the
    ''' loop with that error raised to the caller and earlier months already inserted.
    ''' </summary>
    Private Function GenerateTaxMonthsWithDifferentDates(ByVal vlngWeekday As Integer, ByVal vlngWeekNumber As Integer, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyMonths As clsCompanyMonths) As Boolean

        Dim vblnLeapYear As Boolean
        Dim vblnYearEndsOnLeapYear As Boolean
        Dim vTempDate As Date
        Dim vlngPayPeriodToAdd As Integer
        Dim vlngPayPeriodEndDay As Integer
        Dim vlngDayAdjust As Integer

        Dim vstrPayDate As String
        Dim vstrMonthEndDate As String
        Dim vobjCompanyMonth As clsCompanyMonth

        GenerateTaxMonthsWithDifferentDates = True

        ' The first two characters are read as the day of month, so the string must be day-first
        ' with a two-digit day. With Option Strict Off, a non-numeric prefix fails in the implicit
        ' conversion and raises an error out of this function.
        vlngPayPeriodEndDay = LeftString(vstrPayPeriodEndDate, 2)

        For Each vobjCompanyMonth In rcolCompanyMonths.CollectionObj
            With vobjCompanyMonth
                ' The end day is fitted to the month. Month 11 takes at most 28, or 29 when the
                ' year of its incoming start date is a leap year. Months 1, 3, 6 and 8 turn 31
                ' into 30. Every other month turns 30 into 31, so a month-end date stays at month
                ' end.
                vlngPayPeriodToAdd = vlngPayPeriodEndDay
                Select Case .MonthNumber
                    Case 11
                        '*57 amend for special 12 months cos 2012 was leap year
                        vblnLeapYear = IsLeapYear(Year(.MonthStartDate))
                        If (vlngPayPeriodEndDay > 28) And (Not vblnLeapYear) Then
                            vlngPayPeriodToAdd = 28
                            ' This flag is set only in month 11 and read only in month 11 below,
                            ' where it chooses the extra shift of the start date for a clamped end
                            ' day.
                            vblnYearEndsOnLeapYear = True
                        ElseIf (vlngPayPeriodEndDay > 29) And vblnLeapYear Then
                            vlngPayPeriodToAdd = 29
                            vblnYearEndsOnLeapYear = True
                        End If

                    Case 1, 3, 6, 8
                        If vlngPayPeriodEndDay = 31 Then
                            vlngPayPeriodToAdd = 30
                        End If

                    Case Else
                        If vlngPayPeriodEndDay = 30 Then
                            vlngPayPeriodToAdd = 31
                        End If

                End Select

                ' Month 1 starts from its own stored pay date. Later months add one month to the
                ' previous month's pay date, which the loop has already rewritten when that month
                ' came earlier.
                If .MonthNumber = 1 Then
                    vstrMonthEndDate = .PayDate
                Else
                    vstrMonthEndDate = DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(vobjCompanyMonth.MonthNumber - 1).PayDate)
                End If

                ' Replacing the day with "01" gives the first of the month. The implicit
                ' string-to-Date conversion uses the current culture, so the text must parse
                ' day-first.
                vTempDate = "01" & Mid(vstrMonthEndDate, 3)
                ' This finds how many days after the 1st the chosen weekday falls, then adds whole
                ' weeks. Example: the 1st is a Wednesday (4) and vlngWeekday is 6, so the offset
                ' is 2 plus 7 × vlngWeekNumber, and week number 1 gives the 10th. If the 1st were
                ' a Saturday (7), the +7 carries the offset to 6, the 7th, before the week offset
                ' is added.
                If Weekday(vTempDate, vbSunday) > vlngWeekday Then
                    vlngDayAdjust = (vlngWeekday - Weekday(vTempDate, vbSunday) + 7) + (vlngWeekNumber * 7)
                 Else
                    vlngDayAdjust = (vlngWeekday - Weekday(vTempDate, vbSunday)) + (vlngWeekNumber * 7)
                 End If


                'guard against week 4 going too far
                If vlngWeekNumber = 4 Then
                    ' With week number 4 the offset can run past the month end. The offset is
                    ' pulled back one week when it is over 27 in month 11 (over 28 in a leap
                    ' year), over 29 in months 1, 3, 6 and 8, or over 30 otherwise. Example:
                    ' offset 30 in month 3 would land on the 31st, so it becomes 23 and the pay
                    ' date is the 24th.
                    Select Case .MonthNumber
                        Case 11
                            '*57 amend for special 12 months cos 2012 was leap year
                            vblnLeapYear = IsLeapYear(Year(.MonthStartDate))
                            If vlngDayAdjust > 27 And Not vblnLeapYear Then
                                vlngDayAdjust = vlngDayAdjust - 7
                            ElseIf vlngDayAdjust > 28 And vblnLeapYear Then
                                vlngDayAdjust = vlngDayAdjust - 7
                            End If

                        Case 1, 3, 6, 8
                            If vlngDayAdjust > 29 Then
                                vlngDayAdjust = vlngDayAdjust - 7
                            End If

                        Case Else
                            If vlngDayAdjust > 30 Then
                                vlngDayAdjust = vlngDayAdjust - 7
                            End If

                    End Select
                End If
                ' DateAdd returns a Date that is stored in a String variable, so the pay date is
                ' held as text in the current culture's format before it is assigned.
                vstrPayDate = DateAdd(DateInterval.Day, vlngDayAdjust, vTempDate)
                If IsDate(vstrPayDate) Then
                    .PayDate = vstrPayDate
                Else
                    vstrPayDate = DateAdd(DateInterval.Day, vlngDayAdjust, vTempDate)
                    .PayDate = vstrPayDate
                End If
                ' The cutoff is one year before the fixed literal, not a date taken from today. A
                ' pay date on or before it is moved seven days later, once, with no check that the
                ' result has passed the cutoff.
                If .PayDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
                    'Check no date was created in current tax year (it's buggy now that Classic Gold databases are getting older!)
                    .PayDate = DateAdd(DateInterval.Day, 7, .PayDate) 'Push back to current tax year!
                End If

                ' The month end chains the same way as the pay date. Month 1 keeps its stored end
                ' date, and later months add one month to the previous month's rewritten end date.
                ' The day part is then replaced with the fitted end day, padded to two digits, so
                ' 9 becomes "09".
                If .MonthNumber = 1 Then
                    vstrMonthEndDate = .MonthEndDate
                 Else
                    vstrMonthEndDate = DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(vobjCompanyMonth.MonthNumber - 1).MonthEndDate)
                End If
                vstrPayDate = RightString("00" & vlngPayPeriodToAdd, 2) & Mid(vstrMonthEndDate, 3)
                If IsDate((vstrPayDate)) Then
                    .MonthEndDate = vstrPayDate
                Else
                    vstrPayDate = RightString("00" & vlngPayPeriodToAdd, 2) & Mid(vstrMonthEndDate, 3)
                    .MonthEndDate = vstrPayDate
                End If
                ' The start date begins one month before the new end date. It is then nudged below
                ' and finally moved on one day, so in the traced cases it lands on the day after
                ' the previous month's end.
                .MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(vstrPayDate))

                ' Months 1, 3, 6 and 8 with end day 30, after a 31-day month: one month back gives
                ' the 30th, the extra day gives the 31st and the final step gives the 1st. Month
                ' 11 clamped to 28 in a non-leap year: the 28th plus 3 and plus 1 gives the 1st.
                ' With an original end day of 29, only one extra day is added, which gives the
                ' 30th.
                Select Case vobjCompanyMonth.MonthNumber

                    '* 55 amend for the tax months with 30 days in them
                    Case 1, 3, 6, 8
                        If LeftString(.MonthEndDate, 2) = 30 Then .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)

                        '* 57 amend for the special 12 months
                    Case 11
                        ' vblnLeapYear holds the leap-year test of month 11's incoming start date,
                        ' taken before that start date was overwritten above. In a leap year with
                        ' a clamped end day, the 29th plus 2 and plus 1 gives the 1st.
                        If vblnYearEndsOnLeapYear And vblnLeapYear Then
                            .MonthStartDate = DateAdd(DateInterval.Day, 2, .MonthStartDate)
                        ElseIf vblnYearEndsOnLeapYear And Not vblnLeapYear Then
                            If vlngPayPeriodEndDay = 29 Then
                                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
                            Else
                                .MonthStartDate = DateAdd(DateInterval.Day, 3, .MonthStartDate)
                            End If
                        End If

                End Select

                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
                'Check no date was created in current tax year (it's buggy now that Classic Gold databases are getting older!)
                If .MonthStartDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
                    .MonthStartDate = DateAdd(DateInterval.Day, 7, .MonthStartDate) 'Push back to current tax year!
                End If


            End With
            ' Each month is inserted right after its dates are rewritten, and the Boolean result
            ' of the insert is discarded.
            Call InsertCompanyMonthRecord(vobjCompanyMonth)
        Next vobjCompanyMonth
    End Function

    ''' <summary>
    ''' Item 1 keeps its stored pay and end dates and only gets a start 27 days before its end, a
    ''' 28-day span counting both ends. Items 2 to 14 are stepped 28 days each from the passed pay
    ''' date and end date, so item 14 lies 13 × 28 = 364 days after item 1. Indexes 1 to 14 are
    ''' read, so the collection must hold at least 14 items.
    ''' </summary>
    Private Function GenerateTaxFourWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyFourWeeks As clsCompanyFourWeeks) As Boolean

        Dim podate As Date
        Dim vstrPayPeriodDay As Date
        Dim P3Date As String
        Dim vobjNewCompanyFourWeek As clsCompanyFourWeek
        Dim vlngCount As Integer

        ' The string arguments are converted implicitly to Date under the current culture. An
        ' unparseable string raises an error before any row is inserted.
        podate = vstrPayslipDate
        vstrPayPeriodDay = vstrPayPeriodEndDate

        rcolCompanyFourWeeks(1).WeekStartDate = DateAdd(DateInterval.Day, -27, vstrPayPeriodDay)
        InsertCompanyFourWeekRecord(rcolCompanyFourWeeks(1))

        For vlngCount = 2 To 14
            vobjNewCompanyFourWeek = rcolCompanyFourWeeks(vlngCount)
            ' ToOADate counts days as a Double, so adding a whole number and converting back moves
            ' the date by exactly that many days and keeps any time part.
            vobjNewCompanyFourWeek.PayDate = System.DateTime.FromOADate(podate.ToOADate + ((vlngCount - 1) * 7) * 4)
            vobjNewCompanyFourWeek.WeekEndDate = System.DateTime.FromOADate(vstrPayPeriodDay.ToOADate + ((vlngCount - 1) * 7) * 4)
            vobjNewCompanyFourWeek.WeekStartDate = DateAdd(DateInterval.Day, -27, vobjNewCompanyFourWeek.WeekEndDate)
            'The last four-weekly pay date is never later than 5 April, to avoid any roll-outs.
            If vlngCount = 14 Then
                ' The cap is built from "05", "04" and the four-digit year of the pay date, joined
                ' with DateSeparator() and read by CDate. It stands for 5 April only where the
                ' culture reads the day before the month.
                P3Date = "05" & DateSeparator() & "04" & DateSeparator() & RightString(FormatString(CStr(vobjNewCompanyFourWeek.PayDate), "dd/MM/yyyy"), 4)
                ' WeekNumber is set only on the last item (56 here). Earlier items keep whatever
                ' week number the collection already held.
                vobjNewCompanyFourWeek.WeekNumber = 56
                If vobjNewCompanyFourWeek.PayDate > CDate(P3Date) Then
                    vobjNewCompanyFourWeek.PayDate = CDate(P3Date)
                End If
            End If
            InsertCompanyFourWeekRecord(rcolCompanyFourWeeks(vlngCount))
        Next vlngCount

        GenerateTaxFourWeeks = True

    End Function

    ''' <summary>
    ''' Item 1 gets a start 13 days before its end, a 14-day span counting both ends. Items 2 to 27
    ''' step 14 days each, so item 27 is 26 × 14 = 364 days on. The last item gets week number 54
    ''' and the same April cap, and indexes 1 to 27 must exist.
    ''' </summary>
    Private Function GenerateTaxTwoWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyTwoWeeks As clsCompanyTwoWeeks) As Boolean

        Dim podate As Date
        Dim vstrPayPeriodDay As Date
        Dim P3Date As String
        Dim vobjNewCompanyTwoWeek As clsCompanyTwoWeek
        Dim vlngCount As Integer

        podate = vstrPayslipDate
        vstrPayPeriodDay = vstrPayPeriodEndDate

        rcolCompanyTwoWeeks(1).WeekStartDate = DateAdd(DateInterval.Day, -13, vstrPayPeriodDay)
        ' Item 1 is inserted before the loop, so it is written with only its start date changed.
        InsertCompanyTwoWeekRecord(rcolCompanyTwoWeeks(1))

        For vlngCount = 2 To 27
            vobjNewCompanyTwoWeek = rcolCompanyTwoWeeks(vlngCount)
            vobjNewCompanyTwoWeek.PayDate = System.DateTime.FromOADate(podate.ToOADate + ((vlngCount - 1) * 14))
            vobjNewCompanyTwoWeek.WeekEndDate = System.DateTime.FromOADate(vstrPayPeriodDay.ToOADate + ((vlngCount - 1) * 14))
            vobjNewCompanyTwoWeek.WeekStartDate = DateAdd(DateInterval.Day, -13, vobjNewCompanyTwoWeek.WeekEndDate)
            'The last two-weekly pay date is never later than 5 April, to avoid any roll-outs.
            If vlngCount = 27 Then
                P3Date = "05" & DateSeparator() & "04" & DateSeparator() & RightString(FormatString(CStr(vobjNewCompanyTwoWeek.PayDate), "dd/MM/yyyy"), 4)
                vobjNewCompanyTwoWeek.WeekNumber = 54
                If vobjNewCompanyTwoWeek.PayDate > CDate(P3Date) Then
                    vobjNewCompanyTwoWeek.PayDate = CDate(P3Date)
                End If
            End If
            InsertCompanyTwoWeekRecord(rcolCompanyTwoWeeks(vlngCount))
        Next vlngCount

        GenerateTaxTwoWeeks = True

    End Function

    ''' <summary>
    ''' The result is whatever the insert returns. Any error whose Source equals the application
    ''' title, compared case-insensitively, is relabelled with this method's name and raised again,
    ''' so the caller receives the error rather than False.
    ''' </summary>
    Public Function InsertCompanyMonthRecord(ByRef robjCompanyMonth As clsCompanyMonth) As Boolean

        On Error GoTo InsertCompanyMonthRecord_Error

        InsertCompanyMonthRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", robjCompanyMonth)

        Exit Function

InsertCompanyMonthRecord_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCSVEmployeeImport.InsertCompanyMonthRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        InsertCompanyMonthRecord = False
    End Function
    ''' <summary>
    ''' This uses the same error wrapper as above for a single weekly row under the entity name
    ''' "CompanyWeek".
    ''' </summary>
    Public Function InsertCompanyWeekRecord(ByRef robjCompanyWeek As clsCompanyWeek) As Boolean

        On Error GoTo InsertCompanyWeekRecord_Error

        InsertCompanyWeekRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", robjCompanyWeek)

        Exit Function

InsertCompanyWeekRecord_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCSVEmployeeImport.InsertCompanyWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        InsertCompanyWeekRecord = False
    End Function
    ''' <summary>
    ''' This uses the same error wrapper for a row under the entity name "CompanyTwoWeek".
    ''' </summary>
    Public Function InsertCompanyTwoWeekRecord(ByRef robjCompanyTwoWeek As clsCompanyTwoWeek) As Boolean

        On Error GoTo InsertCompanyTwoWeekRecord_Error

        InsertCompanyTwoWeekRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", robjCompanyTwoWeek)

        Exit Function

InsertCompanyTwoWeekRecord_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCSVEmployeeImport.InsertCompanyTwoWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        InsertCompanyTwoWeekRecord = False
    End Function
    Public Function InsertEOYTotals(ByVal vlngFKCompany As Integer) As Boolean

        Dim vlngCount As Integer
        Dim robjEOYTotal As clsEOYTotal
        Dim vobjEOYTotal As clsEOYTotal
        On Error GoTo InsertEOYTotals_Error
        ' Inserts one row for each of months 1 to 12. The return value is False once any insert
        ' fails.
        For vlngCount = 1 To 12
            ' A new object per month gives each row its own FKCompany and MonthNumber. The key is
            ' set to -1 before the insert.
            robjEOYTotal = New clsEOYTotal
            vobjEOYTotal = robjEOYTotal
            With vobjEOYTotal
                .PKEOYTotal = -1
                .FKCompany = vlngFKCompany
                .MonthNumber = vlngCount
            End With
            ' Example: inserts returning True, False, True give running results of True, False,
            ' False. And does not short-circuit, so every month's insert is still attempted after
            ' a False. An error, by contrast, stops the loop and is raised again.
            InsertEOYTotals = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", robjEOYTotal) And (vlngCount = 1 Or InsertEOYTotals)

        Next vlngCount
        Exit Function

InsertEOYTotals_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCSVEmployeeImport.InsertEOYTotals"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        InsertEOYTotals = False
    End Function
    ''' <summary>
    ''' This uses the same error wrapper for a row under the entity name "CompanyFourWeek".
    ''' </summary>
    Public Function InsertCompanyFourWeekRecord(ByRef robjCompanyFourWeek As clsCompanyFourWeek) As Boolean

        On Error GoTo InsertCompanyFourWeekRecord_Error

        InsertCompanyFourWeekRecord = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", robjCompanyFourWeek)

        Exit Function

InsertCompanyFourWeekRecord_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "frmCSVEmployeeImport.InsertCompanyFourWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        InsertCompanyFourWeekRecord = False
    End Function

    ''' <summary>
    ''' Item 1 gets a start 6 days before its end. Items 2 to 53 step 7 days, so item 53 is 52 × 7 =
    ''' 364 days after item 1. Unlike the two- and four-weekly versions, no week number is set.
    ''' Indexes 1 to 53 must exist.
    ''' </summary>
    Private Function GenerateTaxWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyWeeks As clsCompanyWeeks) As Boolean

        Dim podate As Date
        Dim vstrPayPeriodDay As Date
        Dim P3Date As String
        Dim vobjCompanyWeek As clsCompanyWeek
        Dim vlngCount As Integer

        podate = vstrPayslipDate
        vstrPayPeriodDay = vstrPayPeriodEndDate

        rcolCompanyWeeks(1).WeekStartDate = DateAdd(DateInterval.Day, -6, vstrPayPeriodDay)
        InsertCompanyWeekRecord(rcolCompanyWeeks(1))

        For vlngCount = 2 To 53
            vobjCompanyWeek = rcolCompanyWeeks(vlngCount)
            With vobjCompanyWeek
                .PayDate = System.DateTime.FromOADate(podate.ToOADate + ((vlngCount - 1) * 7))
                .WeekEndDate = System.DateTime.FromOADate(vstrPayPeriodDay.ToOADate + ((vlngCount - 1) * 7))
                .WeekStartDate = DateAdd(DateInterval.Day, -6, .WeekEndDate)
            End With
            ' The last week's pay date is capped at 5 April of its own year, using the same
            ' day-first string built for the other frequencies.
            If vlngCount = 53 Then
                P3Date = "05" & DateSeparator() & "04" & DateSeparator() & RightString(FormatString(CStr(rcolCompanyWeeks(vlngCount).PayDate), "dd/MM/yyyy"), 4)
                If rcolCompanyWeeks(vlngCount).PayDate > CDate(P3Date) Then
                    rcolCompanyWeeks(vlngCount).PayDate = CDate(P3Date)
                End If
            End If
            InsertCompanyWeekRecord(rcolCompanyWeeks(vlngCount))

        Next vlngCount

        GenerateTaxWeeks = True

    End Function

    ''' <summary>
    ''' A new company is filled from the DefaultCompany record for the current user's section,
    ''' falling back to the record for the section named "(None)". If neither lookup finds one, the
    ''' blank clsDefaultCompany created below supplies its default property values. Some fields are
    ''' fixed whatever the default record holds: Costings 0, Country "UK", both holiday-credit flags
    ''' False, and RTIEnabled True.
    ''' </summary>
    Private Function SetDefaultValues(ByRef robjCompany As clsCompany, _
                                      ByRef robjCompanyextension As clsCompanyExtension, _
                                      ByRef robjP35Details As clsP35Detail _
                                      ) As Boolean

        Dim vstrMsg As String = ""
        Dim vintFKSection As Integer
        Dim robjDefaultCompanies As clsDefaultCompanys
        Dim rcolFBIRegistrations As clsFBIRegistrations
        Dim robjSections As clsSections
        Dim vobjFBIRegistration As clsFBIRegistration

        Dim robjDefaultCompany As New clsDefaultCompany

        On Error GoTo SetDefaultValues_Error


        robjDefaultCompanies = New clsDefaultCompanys
        ' When several default companies share a section, only the first match, Item(1), is used.
        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", CInt(gobjGlobalData.CurrentUser.FKCurrentSection), robjDefaultCompanies) Then
            robjDefaultCompany = robjDefaultCompanies.Item(1)
        Else
            '* 70 changed the default section default to be none as this was causing a problem with new
            ' company being allocated to a different section than that of the default company.
            robjSections = New clsSections
            SelectSectionRecords(robjSections)

            Call IdentifySectionRecord("(None)", robjSections, vintFKSection)
            If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", vintFKSection, robjDefaultCompanies) Then
                robjDefaultCompany = robjDefaultCompanies.Item(1)
            End If
        End If

        robjCompanyextension.Costings = 0

        With robjDefaultCompany
            If .DisplayForenames = True Then
                robjCompany.DisplayForenames = True

            Else
                robjCompany.DisplayForenames = False
            End If
            robjCompany.StaffNoLength = CStr(.StaffNoLength)
            robjCompany.Country = "UK"

            robjCompany.DisableHolCreditWarning = False
            robjCompany.HolCreditsIncStatPayments = False

            robjCompany.HMRCPayment = .HMRCPayment
            robjCompany.AnnualTaxMonth = .AnnualTaxMonth

            '* 69 amend the default RTI to be True
            robjCompany.RTIEnabled = True

            robjP35Details.P11DDue = .P11DDue
            robjP35Details.FreeOfTaxPayments = .FreeOfTaxPayments
            robjP35Details.ExpensesorBenefits = .ExpensesorBenefits
            robjP35Details.EmpOutOfUK = .EmpOutOfUK
            robjP35Details.EmpPaidtoThirdParty = .EmpPaidtoThirdParty
            robjP35Details.ServicePayments = .ServicePayments


            robjCompany.PayDirect = .PayDirect
            robjCompany.OnePageCalcAuditReport = .OnePageCalcAuditReport
            robjCompany.NICMethod = .NICMethod
            robjCompany.SchemeType = .SchemeType
            robjCompany.NormalHoursWorked = .NormalHoursWorked
            ' Format keeps exactly two decimals, so 37.5 becomes "37.50"; PayRate below keeps
            ' four, so 9.5 becomes "9.5000". Both values go through CDbl first, so a non-numeric
            ' default raises an error into the handler.
            robjCompany.StdHours = Format(CDbl(.StdHours), "################0.00")
            robjCompany.PayRate = Format(CDbl(.PayRate), "###################0.0000")
            robjCompany.HolidayHours = .HolidayHours
            robjCompany.HolsAllowance = .HolsAllowance
            robjCompany.IrregularPayment = .IrregularPayment

            robjCompany.SERelief = robjDefaultCompany.SERelief
            robjCompany.DEOFormat = robjDefaultCompany.DEOFormat
            robjCompany.ShowBACSHeader = robjDefaultCompany.ShowBACSHeader
            robjCompany.BasicPayAdjustment = robjDefaultCompany.BasicPayAdjustment
            robjCompany.Salaried = robjDefaultCompany.Salaried
            robjCompany.CHAPSAdviceIndicator = robjDefaultCompany.CHAPSAdviceIndicator
            robjCompany.PayifNoHours = robjDefaultCompany.PayifNoHours
            robjCompany.ExcludeOnHold = robjDefaultCompany.ExcludeOnHold
            robjCompany.CalculationType = robjDefaultCompany.CalculationType

            robjCompany.Rounding = CDbl(CStr(robjDefaultCompany.Rounding))

            'GDPR - default sender ID for ECPS
            rcolFBIRegistrations = New clsFBIRegistrations
            ' The sender ID and authentication value come from the first FBIRegistration returned.
            ' When the select returns False, the company keeps whatever values it already held.
            If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", _
                                                          clsQTACBL.TorteTecFieldSelectionEnum.All, _
                                                          rcolFBIRegistrations) Then

                vobjFBIRegistration = rcolFBIRegistrations.Item(1)
                robjCompany.SenderId = vobjFBIRegistration.SenderId
                robjCompany.AuthenicationValue = vobjFBIRegistration.AuthenicationValue

            End If

            robjCompany.SinglePayslipPerPage = .SinglePayslipPerPage
            robjCompany.ForenamesOnPayslip = .ForenamesOnPayslip
            robjCompany.ShowPayMethod = .ShowPayMethod
            robjCompany.PrintZeroNetPay = .PrintZeroNetPay
            robjCompany.PrintSecurityPayslipBoxes = .PrintSecurityPayslipBoxes
            robjCompany.WindowedOHPZ1 = .WindowedOHPZ1
            robjCompany.PrintSalutation = .PrintSalutation
            robjCompany.SuppressTitles = .SuppressTitles
            robjCompany.ShowHolidayPay = .ShowHolidayPay
            robjCompany.ShowERNI = .ShowERNI
            robjCompany.ShowHolidayCredits = .ShowHolidayCredits
            robjCompany.ShowEmployersPension = .ShowEmployersPension
            robjCompany.EmailPayslipToEmp = .EmailPayslipToEmp
            robjCompany.PageThrowSections = .PageThrowSections
            robjCompany.SupressSupercededP11 = .SupressSupercededP11
            robjCompany.PageThrowSections = .PageThrowSections
            robjCompany.SuppressTitleShading = .SuppressTitleShading
            robjCompany.ShowEeCostIRRem = .ShowEeCostIRRem
            robjCompany.YTDIRRem = .YTDIRRem
            robjCompany.FKPayslipReport = .FKPayslipReport
            robjCompany.ShowAddressOnPayrollLabels = .ShowAddressOnPayrollLabels
            robjCompany.CalcAuditNINetRebate = .CalcAuditNINetRebate
            robjCompanyextension.BACSListDates = .BACSListDates
            ' New ThreePartP45Stat added
            robjCompany.ThreePartP45Stat = .ThreePartP45Stat



            ' The quarterly report text depends on the PayDirect value copied from the default
            ' record just above.
            If robjCompany.PayDirect = True Then
                robjCompany.QuarterlyRptText = .QuarterlyRptTextPayDirect
            Else
                robjCompany.QuarterlyRptText = .QuarterlyRptTextNotPD
            End If

            ' Only a row still marked NewRow is moved to NewRowChanged; any other status is left
            ' as it is.
            If CInt(robjCompany.enmPortalRowStatus) = CInt(clsQTACBL.TorteTecEntityRowStatusEnum.NewRow) Then
                robjCompany.enmPortalRowStatus = clsQTACBL.TorteTecEntityRowStatusEnum.NewRowChanged
            End If

        End With

        '70 Pension Renewal of Billing Postponement Dates to MOY
        robjCompany.WeeklyPostponement = robjDefaultCompany.WeeklyPostponement
        robjCompany.TwoWeeklyPostponement = robjDefaultCompany.TwoWeeklyPostponement
        robjCompany.FourWeeklyPostponement = robjDefaultCompany.FourWeeklyPostponement
        robjCompany.MonthlyPostponement = robjDefaultCompany.MonthlyPostponement

        Exit Function

SetDefaultValues_Error:
        With Err
            ' This handler matches Source against the literal "NORSAVEL", not the application
            ' title used by the insert methods.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCSVEmployeeImport.SetDefaultValues"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
