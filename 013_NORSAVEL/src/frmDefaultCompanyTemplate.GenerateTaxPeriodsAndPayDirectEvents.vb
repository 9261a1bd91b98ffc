' Computes and saves a company's tax-period calendar: monthly periods (paid either on a chosen
' weekday occurrence or on a fixed day), plus weekly, two-weekly and four-weekly periods. Each
' generator loads the period records through gobjVELRERIX, rewrites their start, end and pay
' dates, and updates each record back as soon as it is built. The monthly generators read the
' collection item at the previous month number, so each month's dates chain from the month before.
' The weekly-style generators derive every period from the first by fixed multiples of days. The
' remaining handlers set Dirty when payment or pay-date controls change, enable the paid-tax-month
' selector only for annual payment, show help on F1, and run an apply-to-all-companies action that
' re-raises its errors.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BackupAndRestore1718
Imports Microsoft.VisualBasic.FileIO
Partial Friend Class frmDefaultCompanyTemplate
    Inherits System.Windows.Forms.Form


#Region "Generate Tax"


    ''' <summary>
    ''' Rewrites each company month so its pay date falls on a chosen weekday occurrence and its
    ''' period ends on a fixed day of the month. vlngWeekday uses Weekday's 1 (Sunday) to 7 scale,
    ''' and vlngWeekNumber counts from 0 for the first occurrence. The end day is the first two
    ''' characters of vstrPayPeriodEndDate, so that text must start with a two-digit day. Returns
    ''' the last update's result, or the select's result when no months are loaded.
    ''' </summary>
    Private Function GenerateDefaultTaxMonthsWithDifferentDates(vlngWeekday As Integer, vlngWeekNumber As Integer, vstrPayPeriodEndDate As String, vlngPKCompany As Long) As Boolean

        Dim objCompanyMonths As New clsCompanyMonths
        Dim dtmTaxMonthEndDate As Date
        Dim lngDayNumber As Integer
        Dim lngHolderArray As Integer
        Dim lngDateForMonthNumber As Integer
        ' Set once February's end day has to be cut to 28 or 29. It is never reset inside the loop
        ' and is read only in February's start-date adjustment.
        Dim blnFromTaxYear17To18 As Boolean
        Dim strTaxMonthEndDate As String
        Dim blnRetVal As Boolean, blnLeapYear As Boolean
        Dim strTaxMonthPayDate As String, blnDateCorrected As Boolean

        blnRetVal = True

        lngDateForMonthNumber = CInt(LeftString(vstrPayPeriodEndDate, 2))
        blnRetVal = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngPKCompany, objCompanyMonths)

        For Each objCompanyMonth As clsCompanyMonth In objCompanyMonths.CollectionObj


            With objCompanyMonth
                ' Month numbers here are tax months: 11 is February, so 1, 3, 6 and 8 are the
                ' 30-day months. A chosen end day of 31 drops to 30 in those months, and 30 rises
                ' to 31 in the 31-day months.
                lngDayNumber = lngDateForMonthNumber
                Select Case .MonthNumber
                    Case 11 'FEBRUARY
                        blnLeapYear = IsLeapYear(Year(.MonthStartDate))
                        ' The leap year is taken from the year of the stored start date, before
                        ' that date is rewritten below. Example: day 31 in a non-leap year becomes
                        ' 28, and the flag is set.
                        If lngDayNumber > 28 And Not blnLeapYear Then
                            lngDayNumber = 28
                            blnFromTaxYear17To18 = True
                        ElseIf lngDayNumber > 29 And blnLeapYear Then
                            lngDayNumber = 29
                            blnFromTaxYear17To18 = True
                        End If
                    Case 1, 3, 6, 8
                        If lngDayNumber = 31 Then
                            lngDayNumber = 30
                        End If
                    Case Else
                        If lngDayNumber = 30 Then
                            lngDayNumber = 31
                        End If
                End Select
                ' April uses its own stored pay date as the base. Later months add one month to
                ' the pay date of the item at MonthNumber - 1. If the collection is in month
                ' order, that item was already rewritten earlier in this loop.
                If .MonthNumber = 1 Then
                    strTaxMonthPayDate = .PayDate
                Else
                    strTaxMonthPayDate = DateAdd(DateInterval.Month, 1, objCompanyMonths.Item(objCompanyMonth.MonthNumber - 1).PayDate)
                End If
                ' Replacing the first two characters with 01 gives the 1st of the pay month, which
                ' assumes the date text is day first.
                dtmTaxMonthEndDate = CDate("01" & Mid(strTaxMonthPayDate, 3))

                ' Offset in days from the 1st to the wanted weekday occurrence. Example: the 1st
                ' is a Wednesday (4), the wanted day is Friday (6) and the week number is 1, so 6
                ' - 4 + 7 = 9, giving the 10th, the second Friday. When the 1st falls after the
                ' wanted weekday, 7 more is added so the first occurrence stays in the month.
                If Weekday(dtmTaxMonthEndDate) > vlngWeekday Then
                    lngHolderArray = vlngWeekday - Weekday(dtmTaxMonthEndDate) + 7 + (vlngWeekNumber * 7)
                Else
                    lngHolderArray = vlngWeekday - Weekday(dtmTaxMonthEndDate) + (vlngWeekNumber * 7)
                End If
                ' Week number 4 asks for a fifth occurrence, which many months lack. If the day
                ' would pass the month's last day, the offset steps back one week. Example: offset
                ' 31 in a 30-day month would be the 32nd, so 24 is used, giving the 25th.
                If vlngWeekNumber = 4 Then
                    Select Case objCompanyMonth.MonthNumber
                        Case 11 'FEBRUARY
                            blnLeapYear = IsLeapYear(Year(objCompanyMonth.MonthStartDate))
                            If lngHolderArray > (27) And Not blnLeapYear Then
                                lngHolderArray = lngHolderArray - 7
                            ElseIf lngHolderArray > 28 And blnLeapYear Then
                                lngHolderArray = lngHolderArray - 7
                            End If
                        Case 1, 3, 6, 8
                            If lngHolderArray > 29 Then
                                lngHolderArray = lngHolderArray - 7
                            End If
                        Case Else
                            If lngHolderArray > 30 Then
                                lngHolderArray = lngHolderArray - 7
                            End If
                    End Select
                End If

                strTaxMonthEndDate = DateAdd(DateInterval.Day, lngHolderArray, dtmTaxMonthEndDate)

                If IsDate(strTaxMonthEndDate) Then
                    .PayDate = CDate(strTaxMonthEndDate)
                Else
                    strTaxMonthEndDate = DateAdd(DateInterval.Day, lngHolderArray, dtmTaxMonthEndDate)
                    .PayDate = CDate(strTaxMonthEndDate)
                End If

                ' A pay date on or before 5 April 2017 (one year before 5 April 2018) is moved a
                ' week later, and the user is told.
                If .PayDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
                    .PayDate = DateAdd(DateInterval.Day, 7, .PayDate)

                    DisplayInformationMessage("Payslip Date for April has been moved forward 1 week," & vbNewLine &
                            "to make it within this tax year.")

                End If

                ' The end-date base follows the same chaining as the pay date: April's own end
                ' date, otherwise the previous item's end date plus one month. Only its month and
                ' year are kept.
                If .MonthNumber = 1 Then
                    strTaxMonthPayDate = .MonthEndDate
                Else
                    strTaxMonthPayDate = DateAdd(DateInterval.Month, 1, objCompanyMonths.Item(objCompanyMonth.MonthNumber - 1).MonthEndDate)
                End If

                ' The clamped day is padded to two digits and put in place of the base's day.
                ' Example: base 30/04/2017 plus a month is 30/05/2017, and day 31 then gives
                ' 31/05/2017.
                strTaxMonthEndDate = RightString("00" & lngDayNumber, 2) & Mid(strTaxMonthPayDate, 3)
                If IsDate(strTaxMonthEndDate) Then
                    .MonthEndDate = CDate(strTaxMonthEndDate)
                Else
                    strTaxMonthEndDate = RightString("00" & lngDayNumber, 2) & Mid(strTaxMonthPayDate, 3)
                    .MonthEndDate = CDate(strTaxMonthEndDate)
                End If

                ' The start is one month before the end, plus one day at the end of this block, so
                ' periods meet without gaps. Example: June (tax month 3) ending 30/06 steps back
                ' to 30/05. Because May ends on the 31st, the extra day and the final day give
                ' 01/06.
                .MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(strTaxMonthEndDate))
                Select Case objCompanyMonth.MonthNumber
                    Case 1, 3, 6, 8
                        If CDbl(LeftString(.MonthEndDate, 2)) = 30 Then
                            .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)

                        End If
                    ' February's start must follow January's end, which kept the original day.
                    ' Non-leap with day 29: 28/02 back a month is 28/01, and adding 1 and then the
                    ' final 1 gives 30/01. Day 30 or 31 adds 3 instead, reaching 01/02. Leap year
                    ' with day 30 or 31: 29/01 plus 2 and then 1 gives 01/02.
                    Case 11 ' February start
                        If blnFromTaxYear17To18 And blnLeapYear Then
                            .MonthStartDate = DateAdd(DateInterval.Day, 2, .MonthStartDate)
                        ElseIf blnFromTaxYear17To18 And Not blnLeapYear Then
                            If lngDateForMonthNumber = 29 Then
                                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
                            Else
                                .MonthStartDate = DateAdd(DateInterval.Day, 3, .MonthStartDate)
                            End If

                        End If
                End Select
                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
                ' The same 5 April 2017 floor as for pay dates, applied to the start but without a
                ' message.
                If .MonthStartDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
                    .MonthStartDate = DateAdd(DateInterval.Day, 7, .MonthStartDate)
                End If

            End With
            ' Each month is saved once it is built, and blnRetVal keeps only the latest update's
            ' result.
            blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanyMonth", objCompanyMonth)
        Next
        Return blnRetVal
    End Function

    ''' <summary>
    ''' Rewrites each company month so it is paid on the same day every month and ends on a fixed
    ''' day. vstrPayslipDayNumber holds an integer day despite its prefix. The end day comes from
    ''' the first two characters of vstrPayPeriodEndDate. A separate counter tracks the calendar
    ''' month of each pay date.
    ''' </summary>
    Private Function GenerateTaxMonthsWithSameDates(vstrPayslipDayNumber As Integer, vstrPayPeriodEndDate As String, vlngPKCompany As Long) As Boolean

        Dim objCompanyMonths As New clsCompanyMonths
        Dim dtmTaxMonthEndDate As String, dtmTaxMonthPayDate As String
        Dim intTaxMonthNumber As Integer
        Dim lngPayslipDayNumber As Integer
        Dim lngDateForMonthNumber As Integer
        Dim lngDayNumber As Integer
        Dim lngEndDayNumber As Integer
        Dim blnFromTaxYear17To18 As Boolean
        Dim objCompany As New clsCompanys
        Dim strTaxMonthStartDate As String
        Dim blnRetVal As Boolean, blnLeapYear As Boolean
        Dim blnDateCorrected As Boolean

        ' Calendar month of the pay date, starting at April. It is advanced once per company month
        ' and wraps from 12 back to 1.
        intTaxMonthNumber = 4
        blnRetVal = True
        lngPayslipDayNumber = vstrPayslipDayNumber
        lngDateForMonthNumber = CInt(LeftString(vstrPayPeriodEndDate, 2))
        blnRetVal = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngPKCompany, objCompanyMonths)

        For Each objCompanyMonth As clsCompanyMonth In objCompanyMonths.CollectionObj

            With objCompanyMonth
                lngDayNumber = lngPayslipDayNumber
                lngEndDayNumber = lngDateForMonthNumber
                ' A payslip day below 6 would fall on or before 5 April, so the first month is
                ' paid in May and every later month one month further on. Example: day 3 pays
                ' month 1 on 03/05 and month 12 on 03/04 of the next year.
                If lngDayNumber < 6 AndAlso .MonthNumber = 1 Then
                    intTaxMonthNumber = intTaxMonthNumber + 1
                End If
                If intTaxMonthNumber > 12 Then
                    intTaxMonthNumber = 1
                End If
                ' These cases are calendar months: 2 is February, and 4, 6, 9 and 11 have 30 days.
                ' The pay day and the end day are clamped separately; for example, 31 becomes 30
                ' in June, and 30 becomes 31 in a 31-day month.
                Select Case intTaxMonthNumber
                    Case 2
                        blnLeapYear = IsLeapYear(Year(.MonthStartDate))
                        If lngPayslipDayNumber > 28 Then
                            If blnLeapYear = True Then
                                lngDayNumber = 29
                            Else
                                lngDayNumber = 28
                            End If
                        End If
                        If lngDateForMonthNumber > 28 And Not blnLeapYear Then
                            lngEndDayNumber = 28
                            blnFromTaxYear17To18 = True
                        ElseIf lngDateForMonthNumber > 29 And blnLeapYear Then
                            lngEndDayNumber = 29
                            blnFromTaxYear17To18 = True
                        End If
                    Case 4, 6, 9, 11
                        If lngPayslipDayNumber = 31 Then
                            lngDayNumber = 30
                        End If
                        If lngDateForMonthNumber = 31 Then
                            lngEndDayNumber = 30
                        End If
                    Case Else
                        If lngPayslipDayNumber = 30 Then
                            lngDayNumber = 31
                        End If
                        If lngDateForMonthNumber = 30 Then
                            lngEndDayNumber = 31
                        End If
                End Select

                ' The pay date text is built as dd/MM/yyyy. Its year is the year of the month's
                ' start date, plus one when the calendar month has wrapped past December.
                dtmTaxMonthEndDate = RightString("00" & lngDayNumber, 2) & "/" & IIf(intTaxMonthNumber.ToString.Length = 1, "0" & intTaxMonthNumber, intTaxMonthNumber) & "/" & (Year(.MonthStartDate) + If(intTaxMonthNumber < Month(.MonthStartDate), 1, 0))
                ' If the text is not a date, one day earlier is tried next. For February, the end
                ' day number is then tried. If all of these fail, a warning naming the company is
                ' shown and the pay date keeps its stored value.
                If IsDate(dtmTaxMonthEndDate) Then
                    .PayDate = dtmTaxMonthEndDate
                Else
                    dtmTaxMonthEndDate = RightString("00" & lngDayNumber - 1, 2) & "/" & IIf(intTaxMonthNumber.ToString.Length = 1, "0" & intTaxMonthNumber, intTaxMonthNumber) & "/" & (Year(.MonthStartDate) + If(intTaxMonthNumber < Month(.MonthStartDate), 1, 0))
                    If IsDate(dtmTaxMonthEndDate) Then
                        .PayDate = dtmTaxMonthEndDate
                    Else
                        ' February is rechecked with the leap year of the stored start date. Only
                        ' lngEndDayNumber, unpadded, replaces the first two characters of the
                        ' text.
                        If dtmTaxMonthEndDate.Contains("/02/") Then
                            blnLeapYear = IsLeapYear(Year(.MonthStartDate))
                            If lngPayslipDayNumber > 28 Then
                                If blnLeapYear = True Then
                                    lngDayNumber = 29
                                Else
                                    lngDayNumber = 28
                                End If
                            End If
                            If lngDateForMonthNumber > 28 And Not blnLeapYear Then
                                lngEndDayNumber = 28
                                blnFromTaxYear17To18 = True
                            ElseIf lngDateForMonthNumber > 29 And blnLeapYear Then
                                lngEndDayNumber = 29
                                blnFromTaxYear17To18 = True
                            End If
                            dtmTaxMonthEndDate = lngEndDayNumber & dtmTaxMonthEndDate.Substring(2)

                        End If
                        If IsDate(dtmTaxMonthEndDate) Then
                            .PayDate = dtmTaxMonthEndDate
                        Else
                            ' The company is loaded only for its name in the warning, which is
                            ' read from item 1 of the returned collection.
                            If gobjVELRERIX.TorteTecSelectEntity("company", vlngPKCompany, objCompany) Then
                                DisplayWarningMessage("Invalid pay date for company " & objCompany(1).CompanyName)
                            End If

                        End If
                    End If
                End If

                ' The end date is chained from the previous item as in the weekday-based
                ' generator, keyed by tax month number rather than by the calendar counter.
                If .MonthNumber = 1 Then
                    dtmTaxMonthPayDate = .MonthEndDate
                Else
                    dtmTaxMonthPayDate = DateAdd(DateInterval.Month, 1, objCompanyMonths.Item(objCompanyMonth.MonthNumber - 1).MonthEndDate)
                End If

                dtmTaxMonthEndDate = RightString("00" & lngEndDayNumber, 2) & Mid(dtmTaxMonthPayDate, 3)
                If IsDate(dtmTaxMonthEndDate) Then
                    .MonthEndDate = CDate(dtmTaxMonthEndDate)
                Else
                    ' This fallback tries one day earlier with no further check, so CDate raises
                    ' an error if the text is still not a date.
                    dtmTaxMonthEndDate = RightString("00" & lngEndDayNumber - 1, 2) & Mid(dtmTaxMonthPayDate, 3)
                    .MonthEndDate = CDate(dtmTaxMonthEndDate)
                End If
                ' The start date follows the same rules as in the weekday-based generator, keyed
                ' on tax months 1, 3, 6, 8 and 11, but without the 5 April 2017 floor.
                .MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(dtmTaxMonthEndDate))
                Select Case objCompanyMonth.MonthNumber
                    Case 1, 3, 6, 8
                        If CDbl(LeftString(.MonthEndDate, 2)) = 30 Then
                            .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)

                        End If
                    Case 11 ' February start

                        If blnFromTaxYear17To18 And blnLeapYear Then
                            .MonthStartDate = DateAdd(DateInterval.Day, 2, .MonthStartDate)
                        ElseIf blnFromTaxYear17To18 And Not blnLeapYear Then
                            If lngDateForMonthNumber = 29 Then
                                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
                            Else
                                .MonthStartDate = DateAdd(DateInterval.Day, 3, .MonthStartDate)
                            End If

                        End If
                End Select
                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)

            End With
            blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanyMonth", objCompanyMonth)

            ' Advanced after the save, so the next company month is paid one calendar month later.
            intTaxMonthNumber = intTaxMonthNumber + 1

        Next
        Return blnRetVal
    End Function

    ''' <summary>
    ''' Builds 53 weekly periods from the given pay date and period end date. Period n adds (n - 1)
    ''' * 7 days to both dates, and each start is six days before its end. The collection must hold
    ''' items 1 to 53. The method returns True whatever the select or the updates report.
    ''' </summary>
    Private Function GenerateTaxWeeks(vstrPayslipDate As String, vstrPayPeriodEndDate As String, vlngPKCompany As Long) As Boolean

        Dim objCompanyWeeks As New clsCompanyWeeks
        Dim dtmPayPeridEndDate As Date, dtmPayDate As Date
        Dim strWeekEndDate As String, strTaxMonthStartDate As String
        Dim blnRetVal As Boolean
        Dim strMonthEndDate As String = ""
        Dim blnDateCorrected As BOolean

        blnRetVal = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngPKCompany, objCompanyWeeks)

        dtmPayDate = CDate(vstrPayslipDate)
        dtmPayPeridEndDate = CDate(vstrPayPeriodEndDate)

        ' Week 1 takes the given dates directly; for example, an end of 07/04/2017 gives a start
        ' of 01/04/2017.
        objCompanyWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -6, dtmPayPeridEndDate)
        objCompanyWeeks.Item(1).WeekEndDate = dtmPayPeridEndDate
        objCompanyWeeks.Item(1).PayDate = dtmPayDate
        blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanyWeek", objCompanyWeeks.Item(1))

        For intWeekNumber = 2 To 53
            With objCompanyWeeks.Item(intWeekNumber)

                ' OLE Automation dates count whole days, so adding n * 7 moves a date by exactly n
                ' weeks. Example: week 2 with pay date 07/04/2017 gives 14/04/2017.
                .PayDate = Date.FromOADate(dtmPayDate.ToOADate + ((intWeekNumber - 1) * 7))
                .WeekEndDate = Date.FromOADate(dtmPayPeridEndDate.ToOADate + ((intWeekNumber - 1) * 7))
                .WeekStartDate = DateAdd(DateInterval.Day, -6, .WeekEndDate)

                ' The last week's pay date is capped at 5 April of its own year, built as
                ' day-first text with the system date separator. Example: 07/04/2017 plus 52 * 7 =
                ' 364 days is 06/04/2018, which is cut to 05/04/2018.
                If intWeekNumber = 53 Then
                    strMonthEndDate = "05" & DateSeparator() & "04" & DateSeparator() & RightString(FormatString(objCompanyWeeks.Item(intWeekNumber).PayDate, "dd/MM/yyyy"), 4)
                    If objCompanyWeeks.Item(intWeekNumber).PayDate > CDate(strMonthEndDate) Then
                        objCompanyWeeks.Item(intWeekNumber).PayDate = CDate(strMonthEndDate)
                    End If
                End If
            End With
            blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanyWeek", objCompanyWeeks.Item(intWeekNumber))
        Next

        Return True

    End Function

    ''' <summary>
    ''' Uses the same scheme as GenerateTaxWeeks with 14-day steps: 27 periods, each starting 13
    ''' days before its end. The 27th is renumbered 54 and its pay date is capped at 5 April of its
    ''' year. Example: 07/04/2017 plus 26 * 14 = 364 days is 06/04/2018, which is cut to 05/04/2018.
    ''' Returns True regardless of the update results.
    ''' </summary>
    Private Function GenerateTaxTwoWeeks(vstrPayslipDate As String, vstrPayPeriodEndDate As String, vlngPKCompany As Long) As Boolean

        Dim objCompanyTwoWeeks As New clsCompanyTwoWeeks
        Dim dtmPayPeridEndDate As Date, dtmPayDate As Date
        Dim strWeekEndDate As String, strTaxMonthStartDate As String
        Dim blnRetVal As Boolean
        Dim strMonthEndDate As String = ""

        dtmPayDate = CDate(vstrPayslipDate)
        dtmPayPeridEndDate = CDate(vstrPayPeriodEndDate)

        blnRetVal = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(vlngPKCompany, objCompanyTwoWeeks)
        objCompanyTwoWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -13, dtmPayPeridEndDate)
        objCompanyTwoWeeks.Item(1).WeekEndDate = CDate(vstrPayPeriodEndDate)
        objCompanyTwoWeeks.Item(1).PayDate = CDate(vstrPayslipDate)
        blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanytwoWeek", objCompanyTwoWeeks.Item(1))

        For intTwoWeekNumber = 2 To 27
            With objCompanyTwoWeeks.Item(intTwoWeekNumber)
                .PayDate = Date.FromOADate(dtmPayDate.ToOADate + ((intTwoWeekNumber - 1) * 14))
                .WeekEndDate = Date.FromOADate(dtmPayPeridEndDate.ToOADate + ((intTwoWeekNumber - 1) * 14))
                .WeekStartDate = DateAdd(DateInterval.Day, -13, .WeekEndDate)

                If intTwoWeekNumber = 27 Then
                    strMonthEndDate = "05" & DateSeparator() & "04" & DateSeparator() & RightString(FormatString(.PayDate, "dd/MM/yyyy"), 4)
                    .WeekNumber = 54
                    If .PayDate > CDate(strMonthEndDate) Then
                        .PayDate = CDate(strMonthEndDate)
                    End If
                End If
            End With
            blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanytwoWeek", objCompanyTwoWeeks.Item(intTwoWeekNumber))
        Next

        Return True

    End Function

    ''' <summary>
    ''' Uses the same scheme with 28-day steps: 14 periods, each starting 27 days before its end.
    ''' Period 1 is numbered 4, period 14 is numbered 56, and the last pay date is capped at 5 April
    ''' of its year. Example: 13 * 28 = 364 days after 07/04/2017 is 06/04/2018, which is cut to
    ''' 05/04/2018. Returns True regardless of the update results.
    ''' </summary>
    Private Function GenerateTaxFourWeeks(vstrPayslipDate As String, vstrPayPeriodEndDate As String, vlngPKCompany As Long) As Boolean

        Dim objCompanyFourWeeks As New clsCompanyFourWeeks
        Dim dtmPayPeridEndDate As Date, dtmPayDate As Date
        Dim strWeekEndDate As String, strTaxMonthStartDate As String
        Dim blnRetVal As Boolean
        Dim strMonthEndDate As String = ""
        Dim blnDateCorrected As Boolean

        dtmPayDate = CDate(vstrPayslipDate)
        dtmPayPeridEndDate = CDate(vstrPayPeriodEndDate)

        blnRetVal = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(vlngPKCompany, objCompanyFourWeeks)

        objCompanyFourWeeks.Item(1).WeekNumber = 4
        objCompanyFourWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -27, dtmPayPeridEndDate)
        objCompanyFourWeeks.Item(1).WeekEndDate = CDate(vstrPayPeriodEndDate)
        objCompanyFourWeeks.Item(1).PayDate = CDate(vstrPayslipDate)
        blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanyFourWeek", objCompanyFourWeeks.Item(1))

        For intfourWeekNumber = 2 To 14
            With objCompanyFourWeeks.Item(intfourWeekNumber)
                .PayDate = Date.FromOADate(dtmPayDate.ToOADate + ((intfourWeekNumber - 1) * 7 * 4))
                .WeekEndDate = Date.FromOADate(dtmPayPeridEndDate.ToOADate + ((intfourWeekNumber - 1) * 7 * 4))
                .WeekStartDate = DateAdd(DateInterval.Day, -27, .WeekEndDate)

                If intfourWeekNumber = 14 Then
                    strMonthEndDate = "05" & DateSeparator() & "04" & DateSeparator() & RightString(FormatString(objCompanyFourWeeks.Item(intfourWeekNumber).PayDate, "dd/MM/yyyy"), 4)
                    .WeekNumber = 56
                    If .PayDate > CDate(strMonthEndDate) Then
                        .PayDate = CDate(strMonthEndDate)
                    End If
                End If
            End With
            blnRetVal = gobjVELRERIX.TorteTecUpdateEntity("CompanyFourWeek", objCompanyFourWeeks.Item(intfourWeekNumber))
        Next

        Return True

    End Function

    ''' <summary>
    ''' Applies the defaults to every company through SetAllCompaniesDefaultSettings. Any error
    ''' raised there is re-raised out of this handler rather than shown here.
    ''' </summary>
    Private Sub btnApplyToAllCompanies_Click(sender As Object, e As EventArgs) Handles btnApplyToAllCompanies.Click

        On Error GoTo ErrLabel
        SetAllCompaniesDefaultSettings()

        Exit Sub

ErrLabel:
        With Err()
            ' Errors go back to the caller. The source is replaced only when it is "NORSAVEL",
            ' compared case-insensitively.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmDefaultCompany.GenerateTaxFourWeeks"
            End If
            ' The original error number and description are kept, so whoever catches it sees the
            ' same error.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Sub

#End Region

#Region "tab page 5 - defaults"

#Region "payment details"
    ''' <summary>
    ''' Both Click and CheckedChanged on the payment-frequency options set Dirty, so either route
    ''' marks the form as changed.
    ''' </summary>
    Private Sub optMonthly_CheckedChanged(sender As Object, e As EventArgs) Handles optMonthly.CheckedChanged
        Dirty = True

    End Sub
    Private Sub optMonthly_Click(sender As Object, e As EventArgs) Handles optMonthly.Click
        Dirty = True

    End Sub

    Private Sub optQuarterly_CheckedChanged(sender As Object, e As EventArgs) Handles optQuarterly.CheckedChanged
        Dirty = True
    End Sub
    Private Sub optQuarterly_Click(sender As Object, e As EventArgs) Handles optQuarterly.Click
        Dirty = True

    End Sub

    Private Sub txtQuarterlyTaxText_Enter(sender As Object, e As EventArgs) Handles txtQuarterlyTaxText.Enter
        SelectText(txtQuarterlyTaxText, 0)

    End Sub
    ''' <summary>
    ''' Edits to either quarterly tax text box set Dirty, while entering the box calls SelectText
    ''' with a start of 0.
    ''' </summary>
    Private Sub txtQuarterlyTaxText_TextChanged(sender As Object, e As EventArgs) Handles txtQuarterlyTaxText.TextChanged
        Dirty = True

    End Sub

    Private Sub txtQuarterlyTaxTextNotPayDirect_Enter(sender As Object, e As EventArgs) Handles txtQuarterlyTaxTextNotPayDirect.Enter
        SelectText(txtQuarterlyTaxTextNotPayDirect, 0)

    End Sub
    Private Sub txtQuarterlyTaxTextNotPayDirect_TextChanged(sender As Object, e As EventArgs) Handles txtQuarterlyTaxTextNotPayDirect.TextChanged
        Dirty = True

    End Sub

#End Region

#Region "label spacing"

    Private Sub chkCalcAudit_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalcAudit.CheckedChanged

    End Sub

#End Region

#Region "pay date"

    ''' <summary>
    ''' Each pay-date control sets Dirty on both selection changes and text changes.
    ''' </summary>
    Private Sub chkPayDirect_CheckedChanged(sender As Object, e As EventArgs) Handles chkPayDirect.CheckedChanged
        Dirty = True

    End Sub

    Private Sub cboWeeks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboWeeks.SelectedIndexChanged
        Dirty = True

    End Sub
    Private Sub cboWeeks_TextChanged(sender As Object, e As EventArgs) Handles cboWeeks.TextChanged
        Dirty = True

    End Sub

    Private Sub cboTwoWeeks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTwoWeeks.SelectedIndexChanged
        Dirty = True

    End Sub
    Private Sub cboTwoWeeks_TextChanged(sender As Object, e As EventArgs) Handles cboTwoWeeks.TextChanged
        Dirty = True

    End Sub

    Private Sub cboFourWeeks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFourWeeks.SelectedIndexChanged
        Dirty = True

    End Sub
    ''' <summary>
    ''' TextUpdate is raised for text typed by the user, not for Text set in code, unlike the
    ''' TextChanged handlers on the other combos.
    ''' </summary>
    Private Sub cboFourWeeks_TextUpdate(sender As Object, e As EventArgs) Handles cboFourWeeks.TextUpdate
        Dirty = True

    End Sub


    Private Sub cboMonthly_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonthly.SelectedIndexChanged
        Dirty = True

    End Sub

    Private Sub cboMonthly_TextChanged(sender As Object, e As EventArgs) Handles cboMonthly.TextChanged
        Dirty = True

    End Sub


#End Region
#End Region

#Region "Key Down"
    ''' <summary>
    ''' F1 reaching the form's KeyDown opens help for this form through ShowHelp.
    ''' </summary>
    Private Sub frmDefaultCompanyTemplate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ShowHelp(Me)
        End If
    End Sub

#End Region

    Private Sub optAnnual_CheckedChanged(sender As Object, e As EventArgs) Handles optAnnual.CheckedChanged
        Dirty = True

    End Sub

    Private Sub cboPaidTaxMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPaidTaxMonth.SelectedIndexChanged
        Dirty = True

    End Sub

    ''' <summary>
    ''' cboPaidTaxMonth is enabled only while optAnnual is checked. These key-release and
    ''' mouse-release handlers on the frequency options recompute that state.
    ''' </summary>
    Private Sub optMonthly_KeyUp(sender As Object, e As KeyEventArgs) Handles optMonthly.KeyUp
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub

    Private Sub optMonthly_MouseUp(sender As Object, e As MouseEventArgs) Handles optMonthly.MouseUp
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub

    Private Sub optQuarterly_KeyUp(sender As Object, e As KeyEventArgs) Handles optQuarterly.KeyUp
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub

    Private Sub optQuarterly_MouseUp(sender As Object, e As MouseEventArgs) Handles optQuarterly.MouseUp
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub

    Private Sub optAnnual_KeyUp(sender As Object, e As KeyEventArgs) Handles optAnnual.KeyUp
        If optAnnual.Checked Then
            cboPaidTaxMonth.Enabled = True
        Else
            cboPaidTaxMonth.Enabled = False
        End If
    End Sub
End Class
