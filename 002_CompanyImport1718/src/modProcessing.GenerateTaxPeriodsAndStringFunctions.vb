' Builds the tax-year pay calendars for monthly, four-weekly, two-weekly and weekly payroll, and
' provides the string helpers those builders use. Each builder takes a collection whose first item
' already holds the opening dates. It derives each later period from the period before it, or from
' fixed day offsets, and writes every item out through the matching Insert routine. The monthly
' builders splice a day number into the front of a date string. They therefore rely on CStr of a
' date starting with a two-digit day, which is the day-first form that FormatString also requests.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX


Partial Module modProcessing

  Private mintStaticValue As Integer

  ''' <summary>
  ''' Clamps the requested length to the range 0 to the string length before calling Substring, so
  ''' an oversized or negative count yields the whole string or "". Any exception shows a message
  ''' box, and the Finally block then returns whatever lstrResult holds.
  ''' </summary>
  Public Function LeftString(ByVal vstrFull As String, ByVal vlngLeft As Long) As String

    '    PURPOSE:  Returns a any number of characters from the left of the passed string.

    '     INPUTS:  vstrFull - the string to be searched
    '   vlngLeft - the number of characters to return

    '   RETURNS:  The left vlngLeft characters of the vstrFull string.
    '             "" on failure.

    Dim lstrResult As String
    lstrResult = ""

    Try

      ' A Nothing string throws here and goes to the Catch, so the result stays "".
      If vlngLeft > vstrFull.Length Then vlngLeft = vstrFull.Length
      If vlngLeft < 0 Then vlngLeft = 0
      lstrResult = vstrFull.Substring(0, vlngLeft)

    Catch ex As Exception
      MsgBox(Err.Description)

    Finally
      LeftString = lstrResult

    End Try

  End Function

  ''' <summary>
  ''' Writes twelve monthly periods that share a fixed payslip day and period-end day. Each month's
  ''' dates come from the previous month's dates plus one month, with that day number spliced in and
  ''' clipped to the month's length. Every month is inserted once its dates are set.
  ''' </summary>
  Private Function GenerateTaxMonthsWithSameDates(ByVal vstrPayslipDayNumber As Integer, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyMonths As clsCompanyMonths) As Boolean

    Const cintFrom = 1
    Const cintTo = 12
    Dim lintFebruaryPayDate As Integer
    Dim lintFebruaryEndDate As Integer
    Dim lblnFebruaryAdjusted As Boolean
    Dim lblnIsALeapYear As Boolean
    Dim llngCounter As Integer
    Dim lblnResult As Boolean
    Dim lintPayslipDay As Integer
    Dim lintMonthEndDay As Integer
    Dim lclsCompanyMonth As clsCompanyMonth

    lblnResult = True
    lblnIsALeapYear = False
    lintPayslipDay = vstrPayslipDayNumber
    ' The end day is the first two characters of the end-date string, so that string must begin
    ' with a two-digit day.
    lintMonthEndDay = CInt(LeftString(vstrPayPeriodEndDate, 2))

    ' Items are visited in month order, and each month reads the already-updated dates of month
    ' MonthNumber - 1, so Item must be keyed by month number.
    For Each lclsCompanyMonth In rcolCompanyMonths.CollectionObj

      With lclsCompanyMonth

        ' Both working days restart from the input values each month, so one month's clipping does
        ' not carry into the next.
        lintFebruaryPayDate = lintPayslipDay
        lintFebruaryEndDate = lintMonthEndDay

        Select Case .MonthNumber
          ' Month 11 is handled as February: both days are capped at 28, or 29 in a leap year. The
          ' flag records that the end day was shortened, which the start-date step below uses.
          Case 11

            lblnIsALeapYear = IsLeapYear(Year(.MonthStartDate))
            If lintPayslipDay > 28 Then
              If lblnIsALeapYear Then
                lintFebruaryPayDate = 29
              Else
                lintFebruaryPayDate = 28
              End If
            End If

            If lintMonthEndDay > 28 And Not lblnIsALeapYear Then
              lintFebruaryEndDate = 28
              lblnFebruaryAdjusted = True
            ElseIf lintMonthEndDay > 29 And lblnIsALeapYear Then
              lintFebruaryEndDate = 29
              lblnFebruaryAdjusted = True
            End If

          ' Months 1, 3, 6 and 8 are treated as 30-day months, so a day of 31 becomes 30.
          Case 1, 3, 6, 8
            If lintPayslipDay = 31 Then
              lintFebruaryPayDate = 30
            End If
            If lintMonthEndDay = 31 Then
              lintFebruaryEndDate = 30
            End If
          ' In the remaining months a day of 30 is raised to 31. This restores the month end after
          ' a 30-day month has clipped it, since each month builds on the previous month's date.
          Case Else
            If lintPayslipDay = 30 Then
              lintFebruaryPayDate = 31
            End If
            If lintMonthEndDay = 30 Then
              lintFebruaryEndDate = 31
            End If
        End Select

        Dim lstrDateAddSource As String
        Dim lstrDate As String

        ' Month 1 reuses its own preset dates as the source. Every later month adds one month to
        ' its predecessor's date.
        If .MonthNumber = 1 Then
          lstrDateAddSource = CStr(.PayDate)
        Else
          lstrDateAddSource = CStr(DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(.MonthNumber - 1).PayDate))
        End If
        lstrDate = "00" & CStr(lintFebruaryPayDate)
        ' This swaps the first two characters for the day. For example, day 5 gives "005" and then
        ' "05", and a source of "28/06/yyyy" becomes "05/06/yyyy".
        lstrDate = RightString(lstrDate, 2) & Mid(lstrDateAddSource, 3)
        If IsDate(lstrDate) Then
          .PayDate = CDate(lstrDate)
        Else
          lstrDate = "00" & CStr(lintFebruaryPayDate - 1)
          lstrDate = RightString(lstrDate, 2) & Mid(lstrDateAddSource, 3)
          .PayDate = CDate(lstrDate)
        End If

        If .MonthNumber = 1 Then
          lstrDateAddSource = CStr(.MonthEndDate)
        Else
          lstrDateAddSource = CStr(DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(.MonthNumber - 1).MonthEndDate))
        End If
        lstrDate = "00" & CStr(lintFebruaryEndDate)
        lstrDate = RightString(lstrDate, 2) & Mid(lstrDateAddSource, 3)
        If IsDate(lstrDate) Then
          .MonthEndDate = CDate(lstrDate)
        Else
          lstrDate = "00" & CStr(lintFebruaryEndDate - 1)
          lstrDate = RightString(lstrDate, 2) & Mid(lstrDateAddSource, 3)
          .MonthEndDate = CDate(lstrDate)
        End If

        ' The start is the spliced end date moved back one month. The adjustments below plus the
        ' final extra day make it the day after the previous period's end.
        .MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(lstrDate))

        Select Case lclsCompanyMonth.MonthNumber
          Case 1, 3, 6, 8
            ' For example, if the month ends on day 30, going back a month lands on day 30 of a
            ' 31-day month. This day and the one added after the Select reach day 1.
            If LeftString(CStr(.MonthEndDate), 2) = 30 Then .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
          Case 11
            ' For a shortened February, the start is moved past the rest of January's end. A
            ' leap-year end of 29 adds 2 days and then 1 to reach the first. A non-leap cap of 28
            ' adds 3 days, or 1 day when the input end day was 29.
            If lblnFebruaryAdjusted And lblnIsALeapYear Then
              .MonthStartDate = DateAdd(DateInterval.Day, 2, .MonthStartDate)
            ElseIf lblnFebruaryAdjusted And Not lblnIsALeapYear Then
              If lintMonthEndDay = 29 Then
                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
              Else
                .MonthStartDate = DateAdd(DateInterval.Day, 3, .MonthStartDate)
              End If
            End If
        End Select
        .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)

      End With

      ' Each month is written out as soon as it is computed, before the next month reads it.
      InsertCompanyMonthRecord(lclsCompanyMonth)

    Next

    Return lblnResult

  End Function

  ''' <summary>
  ''' Like the same-dates builder, but the pay date is the Nth occurrence of a given weekday in each
  ''' month rather than a fixed day. Period ends and starts follow the same day-number rules and
  ''' month-to-month chaining.
  ''' </summary>
  Private Function GenerateTaxMonthsWithDifferentDates(ByVal vlngWeekday As Integer, ByVal vlngWeekNumber As Integer, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyMonths As clsCompanyMonths) As Boolean

    Const cintFrom = 1
    Const cintTo = 12
    Dim lintFebruaryPayDate As Integer
    Dim lintFebruaryEndDate As Integer
    Dim lblnFebruaryAdjusted As Boolean
    Dim lblnIsALeapYear As Boolean
    Dim llngCounter As Integer
    Dim lblnResult As Boolean
    Dim lintMonthEndDay As Integer
    Dim ldtePayslipDateFirst As Date
    Dim lmintDayOfWeek As Integer
    Dim lclsCompanyMonth As clsCompanyMonth


    lblnResult = True
    lblnIsALeapYear = False
    lintMonthEndDay = CInt(LeftString(vstrPayPeriodEndDate, 2))

    For Each lclsCompanyMonth In rcolCompanyMonths.CollectionObj

      With lclsCompanyMonth

        lintFebruaryEndDate = lintMonthEndDay

        Select Case .MonthNumber
          Case 11

            lblnIsALeapYear = IsLeapYear(Year(.MonthStartDate))

            If lintMonthEndDay > 28 And Not lblnIsALeapYear Then
              lintFebruaryEndDate = 28
              lblnFebruaryAdjusted = True
            ElseIf lintMonthEndDay > 29 And lblnIsALeapYear Then
              lintFebruaryEndDate = 29
              lblnFebruaryAdjusted = True
            End If

          Case 1, 3, 6, 8
            If lintMonthEndDay = 31 Then
              lintFebruaryEndDate = 30
            End If
          Case Else
            If lintMonthEndDay = 30 Then
              lintFebruaryEndDate = 31
            End If
        End Select

        Dim lstrDateAddSource As String
        Dim lstrDate As String

        If .MonthNumber = 1 Then
          lstrDateAddSource = CStr(.PayDate)
        Else
          lstrDateAddSource = CStr(DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(.MonthNumber - 1).PayDate))
        End If
        ' Builds the first of the month from the chained source date so the weekday offset can be
        ' counted from it.
        ldtePayslipDateFirst = CDate("01" & Mid(lstrDateAddSource, 3))
        ' The offset from day 1 reaches the target weekday, with 7 added when that weekday has
        ' already passed, plus whole weeks. A week number of 0 gives the first occurrence. For
        ' example, if day 1 is weekday 4 and the target is 6, the offset is 2 + 7N.
        If Weekday(ldtePayslipDateFirst) > vlngWeekday Then
          lmintDayOfWeek = vlngWeekday - Weekday(ldtePayslipDateFirst) + 7 + (vlngWeekNumber * 7)
        Else
          lmintDayOfWeek = vlngWeekday - Weekday(ldtePayslipDateFirst) + (vlngWeekNumber * 7)
        End If

        ' A week number of 4 asks for a fifth occurrence. When that falls past the month's last
        ' day, it steps back a week to the last occurrence. For example, an offset of 30 in a
        ' 30-day month becomes 23, which is day 24.
        If vlngWeekNumber = 4 Then
          Select Case .MonthNumber
            Case 11
              lblnIsALeapYear = IsLeapYear(Year(.MonthStartDate))
              If lmintDayOfWeek > 27 And Not lblnIsALeapYear Then
                lmintDayOfWeek -= 7
              ElseIf lmintDayOfWeek > 28 And lblnIsALeapYear Then
                lmintDayOfWeek -= 7
              End If
            Case 1, 3, 6, 8
              If lmintDayOfWeek > 29 Then
                lmintDayOfWeek -= 7
              End If
            Case Else
              If lmintDayOfWeek > 30 Then
                lmintDayOfWeek -= 7
              End If
          End Select
        End If

        lstrDate = CStr(DateAdd(DateInterval.Day, lmintDayOfWeek, ldtePayslipDateFirst))
        If IsDate(lstrDate) Then
          .PayDate = CDate(lstrDate)
        Else
          lstrDate = CStr(DateAdd(DateInterval.Day, lmintDayOfWeek, ldtePayslipDateFirst))
          .PayDate = CDate(lstrDate)
        End If
        ' Pay dates on or before a fixed cutoff, one year before the hard-coded date literal, are
        ' pushed one week later.
        If .PayDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
          .PayDate = DateAdd(DateInterval.Day, 7, .PayDate)
        End If

        ' The period end uses the same day-number splice and month chaining as the fixed-date
        ' builder.
        If .MonthNumber = 1 Then
          lstrDateAddSource = CStr(.MonthEndDate)
        Else
          lstrDateAddSource = CStr(DateAdd(DateInterval.Month, 1, rcolCompanyMonths.Item(.MonthNumber - 1).MonthEndDate))
        End If
        lstrDate = "00" & CStr(lintFebruaryEndDate)
        lstrDate = RightString(lstrDate, 2) & Mid(lstrDateAddSource, 3)
        If IsDate(lstrDate) Then
          .MonthEndDate = CDate(lstrDate)
        Else
          lstrDate = "00" & CStr(lintFebruaryEndDate - 1)
          lstrDate = RightString(lstrDate, 2) & Mid(lstrDateAddSource, 3)
          .MonthEndDate = CDate(lstrDate)
        End If

        .MonthStartDate = DateAdd(DateInterval.Month, -1, CDate(lstrDate))

        Select Case lclsCompanyMonth.MonthNumber
          Case 1, 3, 6, 8
            If LeftString(CStr(.MonthEndDate), 2) = 30 Then .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
          Case 11
            If lblnFebruaryAdjusted And lblnIsALeapYear Then
              .MonthStartDate = DateAdd(DateInterval.Day, 2, .MonthStartDate)
            ElseIf lblnFebruaryAdjusted And Not lblnIsALeapYear Then
              If lintMonthEndDay = 29 Then
                .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
              Else
                .MonthStartDate = DateAdd(DateInterval.Day, 3, .MonthStartDate)
              End If
            End If
        End Select
        .MonthStartDate = DateAdd(DateInterval.Day, 1, .MonthStartDate)
        ' Start dates get the same one-week push past the fixed cutoff as the pay dates.
        If .MonthStartDate <= DateAdd(DateInterval.Year, -1, CDate("2018-04-05")) Then
          .MonthStartDate = DateAdd(DateInterval.Day, 7, .MonthStartDate)
        End If

      End With

      InsertCompanyMonthRecord(lclsCompanyMonth)

    Next

    Return lblnResult

  End Function


  ''' <summary>
  ''' Clamps the count to the range 0 to the length and takes the trailing characters with
  ''' Substring, returning "" for Nothing. For example, 4 from "dd/MM/yyyy" text returns the year.
  ''' </summary>
  Public Function RightString(ByVal vstrFull As String, ByVal vlngRight As Long) As String

    ' PURPOSE:  Returns a any number of characters from the right of the passed string.
    Dim lstrResult As String
    lstrResult = ""

    Try

      If vstrFull Is Nothing Then
        lstrResult = ""
      Else
        If vlngRight > vstrFull.Length Then vlngRight = vstrFull.Length
        If vlngRight < 0 Then vlngRight = 0
        lstrResult = vstrFull.Substring(vstrFull.Length - vlngRight, vlngRight)
      End If

    Catch ex As Exception
      MsgBox(Err.Description)

    Finally
      RightString = lstrResult

    End Try

  End Function

  ''' <summary>
  ''' Delegates to the compatibility-layer Format. On an exception it shows the message and returns
  ''' "".
  ''' </summary>
  Public Function FormatString(ByVal vstrToFormat As String, ByVal vstrStyle As String) As String

    ' PURPOSE:  Formats the string to a given pattern (style).
    Dim lstrResult As String
    lstrResult = ""

    Try
      lstrResult = VB6.Format(vstrToFormat, vstrStyle)
    Catch ex As Exception
      MsgBox(Err.Description)
    Finally
      FormatString = lstrResult
    End Try
  End Function

  ''' <summary>
  ''' Writes fourteen 28-day periods. Item 1 keeps the pay and end dates it already holds, and only
  ''' its start date is set here. Items 2 to 14 shift the payslip and period-end dates by 28 days
  ''' per step.
  ''' </summary>
  Private Function GenerateTaxFourWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyFourWeeks As clsCompanyFourWeeks) As Boolean

    Dim ldtePayslipDate As Date
    Dim ldtePayPeriodEndDate As Date
    Dim lintCounter As Integer

    ldtePayslipDate = CDate(vstrPayslipDate)
    ldtePayPeriodEndDate = CDate(vstrPayPeriodEndDate)
    ' The start is 27 days before the end, so each period spans 28 days inclusive.
    rcolCompanyFourWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -27, ldtePayPeriodEndDate)
    InsertCompanyFourWeekRecord(rcolCompanyFourWeeks.Item(1))

    For lintCounter = 2 To 14

      With rcolCompanyFourWeeks.Item(lintCounter)

        ' Pay dates and Year End dates are tested individually because a date compare does not work well with dates and no times. 
        .PayDate = Date.FromOADate(ldtePayslipDate.ToOADate + ((lintCounter - 1) * 7 * 4))
        ' OADate arithmetic adds whole days. For example, item 3 lands 56 days after the first
        ' period's end.
        .WeekEndDate = Date.FromOADate(ldtePayPeriodEndDate.ToOADate + ((lintCounter - 1) * 7 * 4))
        .WeekStartDate = DateAdd(DateInterval.Day, -27, CDate(.WeekEndDate))

        If lintCounter = 14 Then
          Dim lstrYearEndDate As String
          Dim lstrLastFourWeekPayDate As String
          ' The year is taken as the last four characters of the day-first formatted pay date. It
          ' feeds DateSerial with month 4 and day 5.
          lstrLastFourWeekPayDate = RightString(FormatString(CStr(.PayDate), "dd/MM/yyyy"), 4)
          ' The year end is 5 April of the last pay date's year.
          lstrYearEndDate = CStr(DateSerial(CInt(lstrLastFourWeekPayDate), 4, 5))
          ' The final period is numbered 56 regardless of its position in the collection.
          .WeekNumber = 56

          ' The Year end date and the Last pay date are compared to make sure the last pay date is not after the year end date.
          If CDate(.PayDate) > CDate(lstrYearEndDate) Then
            .PayDate = CDate(lstrYearEndDate)
          End If
        End If

      End With

      InsertCompanyFourWeekRecord(rcolCompanyFourWeeks.Item(lintCounter))
    Next

    Return True

  End Function

  ''' <summary>
  ''' Same scheme as the four-weekly builder with 14-day steps. Item 1 gets only a start 13 days
  ''' before its end, and items 2 to 27 are derived and inserted.
  ''' </summary>
  Private Function GenerateTaxTwoWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyTwoWeeks As clsCompanyTwoWeeks) As Boolean

    Dim ldtePayslipDate As Date
    Dim ldtePayPeriodEndDate As Date
    Dim lintCounter As Integer

    ldtePayslipDate = CDate(vstrPayslipDate)
    ldtePayPeriodEndDate = CDate(vstrPayPeriodEndDate)
    rcolCompanyTwoWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -13, ldtePayPeriodEndDate)
    InsertCompanyTwoWeekRecord(rcolCompanyTwoWeeks.Item(1))

    For lintCounter = 2 To 27

      With rcolCompanyTwoWeeks.Item(lintCounter)

        ' Pay dates and Year End dates are tested individually because a date compare does not work well with dates and no times. 
        .PayDate = Date.FromOADate(ldtePayslipDate.ToOADate + ((lintCounter - 1) * 14))
        .WeekEndDate = Date.FromOADate(ldtePayPeriodEndDate.ToOADate + ((lintCounter - 1) * 14))
        .WeekStartDate = DateAdd(DateInterval.Day, -13, CDate(.WeekEndDate))

        If lintCounter = 27 Then

          Dim lstrYearEndDate As String
          Dim lstrLastTwoWeekPayDate As String
          lstrLastTwoWeekPayDate = RightString(FormatString(CStr(.PayDate), "dd/MM/yyyy"), 4)
          lstrYearEndDate = CStr(DateSerial(CInt(lstrLastTwoWeekPayDate), 4, 5))
          ' The 27th period is numbered 54, and its pay date is capped at the year end of its own
          ' year.
          .WeekNumber = 54

          ' The Year end date and the Last pay date are compared to make sure the last pay date is not after the year end date.
          If CDate(.PayDate) > CDate(lstrYearEndDate) Then
            .PayDate = CDate(lstrYearEndDate)
          End If
        End If

      End With

      InsertCompanyTwoWeekRecord(rcolCompanyTwoWeeks.Item(lintCounter))
    Next

    Return True

  End Function

  ''' <summary>
  ''' Same scheme with 7-day steps. Item 1 gets only a start 6 days before its end, and items 2 to
  ''' 53 follow one week apart.
  ''' </summary>
  Private Function GenerateTaxWeeks(ByVal vstrPayslipDate As String, ByVal vstrPayPeriodEndDate As String, ByRef rcolCompanyWeeks As clsCompanyWeeks) As Boolean

    Dim ldtePayslipDate As Date
    Dim ldtePayPeriodEndDate As Date
    Dim lintCounter As Integer

    ldtePayslipDate = CDate(vstrPayslipDate)
    ldtePayPeriodEndDate = CDate(vstrPayPeriodEndDate)
    rcolCompanyWeeks.Item(1).WeekStartDate = DateAdd(DateInterval.Day, -6, ldtePayPeriodEndDate)
    InsertCompanyWeekRecord(rcolCompanyWeeks.Item(1))

    For lintCounter = 2 To 53

      With rcolCompanyWeeks.Item(lintCounter)

        ' Pay dates and Year End dates are tested individually because a date compare does not work well with dates and no times. 
        .PayDate = Date.FromOADate(ldtePayslipDate.ToOADate + ((lintCounter - 1) * 7))
        .WeekEndDate = Date.FromOADate(ldtePayPeriodEndDate.ToOADate + ((lintCounter - 1) * 7))
        .WeekStartDate = DateAdd(DateInterval.Day, -6, CDate(.WeekEndDate))

      End With

      ' Only the 53rd week has its pay date capped at the year end. Unlike the other builders,
      ' this branch sits outside the With block and leaves the week number unchanged.
      If lintCounter = 53 Then
        Dim lstrYearEndDate As String
        Dim lstrLastWeekPayDate As String

        lstrLastWeekPayDate = RightString(FormatString(CStr(rcolCompanyWeeks.Item(lintCounter).PayDate), "dd/MM/yyyy"), 4)
        lstrYearEndDate = CStr(DateSerial(CInt(lstrLastWeekPayDate), 4, 5))

        ' The Year end date and the Last pay date are compared to make sure the last pay date is not after the year end date.
        If CDate(rcolCompanyWeeks.Item(lintCounter).PayDate) > CDate(lstrYearEndDate) Then rcolCompanyWeeks.Item(lintCounter).PayDate = CDate(lstrYearEndDate)
      End If

      ' Every week, including the capped last one, is inserted once its dates are final.
      InsertCompanyWeekRecord(rcolCompanyWeeks.Item(lintCounter))
    Next

    Return True

  End Function

End Module
