' Works out a postponement date for one employee or for the company, writes it into the ByRef date
' argument and returns a Boolean taken from the pay-period lookups. Company settings on
' gobjGlobalData.CurrentCompany choose the route: a whole-month rule for new employees or eligible
' jobholders, a fixed delay date for the staging route, or a walk over the company's pay calendar.
' The calendar walk loads the company's week, two-week, four-week or month rows through
' gobjVELRERIX and finds a starting period number. It then counts forward by the configured
' postponement, and it falls back to objclsPensionFund.GetPayReferencePeriod when the target
' period passes that frequency's cap. A last step can move the date back by a whole number of
' weeks or months counted from the join date to the tax year start.
Imports VB = Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Imports ADODB
Imports GalneRen
Imports GalneRen.Generic
Imports GalneRen.Payroll
Imports GalneRen.LookUpDataInfo
Imports GalneRen.Charities
Imports GalneRen.BSC
Imports GalneRen.Pension
Imports GalneRen.PensionBasic
Imports GalneRen.Admin
Imports TALMEVIKBasicsForRTI
Imports TALMEVIKBasicsForRTI.ManipulateStrings
Imports TALMEVIKBasicsForRTI.BasicGeneric
Imports TALMEVIKBasicsForRTI.BasicRTI
Imports TALMEVIKBasicsForRTI.BasicXML
Imports TALMEVIKBasicsForRTI.Constants
Imports TelreNia1718
Imports QPENSION1718
Imports QPENSION1718.clsPension
Imports NORMEVEX
Imports DORVAVO
Imports BRASAVEL
Imports VELRERIX
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modControls
Imports NORSAVEL.modFormNavigation
Imports NORSAVEL.modUserPermission
Imports GalneRen.Payroll.Enums
Imports GalneRen.Pension.Enums
Imports GalneRen.PensionBasic.Enums
Imports System.Security
Imports VELRERIX.clsQTACBL

Partial Module modMain

    ''' <summary>
    ''' vlngTaxWM is the starting period number for monthly pay and for eligible jobholders when
    ''' their postponement is enabled; in the two- and four-weekly cases it is also used for every
    ''' new employee. vlngPayFrequency is ByVal, so reassigning it below changes only the local
    ''' copy. rdtmPostponementDate ends as whatever was last assigned, and paths that assign nothing
    ''' return the caller's value unchanged. The Boolean result is blnCalculateMonthlyPeriod, except
    ''' on the eligible-jobholder whole-month exit, which leaves the function's default of False.
    ''' Errors go back to the caller through the handler at the end.
    ''' </summary>
    Public Function ReturnPostponementDate(ByVal vlngPayFrequency As Long, _
                                           ByVal vdtmPayReferenceStartDate As Date, _
                                           ByRef rdtmPostponementDate As Date, _
                                           ByVal vlngPostponementType As modEnums.qgPostponementType, _
                                           ByVal vlngTaxWM As Long, _
                                           ByVal vlngLUPayFrequency As Long, _
                                           ByVal vblnPRPalignedToTaxperiod As Boolean, _
                                           ByVal vlngenmPayPeriodPRPType As GalneRen.AutoEnrolment.Enums.PayPeriodPRPType, _
                                           ByVal vlngPKEmployee As Long, _
                                           ByVal vdtmJoinDate As Date, _
                                           ByVal vlngFKLUPayFrequency As Long) As Boolean
        '-----------------------------------------------------------------
        '** Comments   : Calculates the Postponement Date
        '-----------------------------------------------------------------
        '** Amendments : 26/05/05 Autoenrolment
        '-----------------------------------------------------------------
        '** Comments  : 10/11/2011 OPTION OF DEFINING OWN POSTPONEMENT
        '               FOR ASSESSMENT AND STAGING
        '               ALSO MONTHLY POSTPONEMENT CALCULATION UPDATED
        '-----------------------------------------------------------------

        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim blnFirstUplift As Boolean
        Dim datTaxYearStart As Date
        ' Upper edge of the acceptance window. It is three months after the window start: the duty
        ' start, or the pay reference start for eligible jobholders whose postponement is enabled.
        ' A candidate date after it is rejected, or replaced by the default column value.
        Dim datAssessmentDate As Date
        Dim datMaxStartDate As Date
        Dim datTempStartDate As Date
        ' Periods already stepped by a realignment loop. It starts at zero from its declaration
        ' and is not reset anywhere, so it stays zero when realignment does not run, and the later
        ' subtraction then leaves intPostCount as configured.
        Dim intTempPostCount As Integer
        Dim objclsCompanyWeeks As VELRERIX.clsCompanyWeeks
        ' Configured postponement length in pay periods for the current postponement type. It is
        ' read from the company settings for the frequency being handled, and it stays zero for
        ' any type other than staging, new employee and eligible jobholder.
        Dim intPostCount As Integer
        ' Period number that the postponement count is added to. It is seeded from the passed tax
        ' week or month, from a payslip-date lookup, or from the company calendar through
        ' GetPeriodFromDate.
        Dim lngReturnedPostponedPeriod As Long
        Dim intNoOfWeeksOrMonths As Integer
        ' Becomes the function result. It is set to True only by the new-employee whole-month
        ' rule, or it takes the Boolean returned by the last GetPeriodFromDate call.
        Dim blnCalculateMonthlyPeriod As Boolean
        Dim intPRPDefinition As Integer
        ' Set when the target period number passes the cap for the frequency. It is then passed to
        ' GetPayReferencePeriod, which also receives the target period.
        Dim blnWholeMonthAdjusted As Boolean
        Dim blnEJPostponementSet As Boolean 'default should be set to False

        Dim blnWholeMonthPostponement As Boolean
        ' Set when a realignment loop accepted a date. That skips the period-number search and the
        ' final window check, because an accepted date has already passed the window test.
        Dim blnResetAssessmentDateToPostponementDate As Boolean

        ' Both dates start at the tax year start. They are handed to ReturnStartandEndTaxWeek and
        ' GetPayReferencePeriod, and datMaxStartDate is read back after those calls as the period
        ' date to use.
        datTaxYearStart = clsConstTaxYear.clsDates.dtmTaxYearStart
        datMaxStartDate = clsConstTaxYear.clsDates.dtmTaxYearStart

        blnWholeMonthPostponement = False
        blnResetAssessmentDateToPostponementDate = False
        blnWholeMonthAdjusted = False

        ' Moving anchor for the realignment loops. It is stepped one pay period at a time (7, 14
        ' or 28 days, or one month) until it settles on a period boundary, and then counted
        ' forward.
        Dim datClonedTaxYearStartDate As Date
        Dim intLoop As Integer
        Dim objclsCompanyFourWeek As BRASAVEL.clsCompanyFourWeek
        Dim objclsCompanyMonth As BRASAVEL.clsCompanyMonth
        Dim objclsCompanyTwoWeek As BRASAVEL.clsCompanyTwoWeek
        Dim objclsCompanyWeek As BRASAVEL.clsCompanyWeek
        Dim objclsPay As New BRASAVEL.clsPay
        Dim objCompanyWeek As VELRERIX.clsCompanyWeek
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim objCompanyTwoWeek As Object
        Dim objCompanyFourWeek As Object

        Dim objclsLUPayFrequency As BRASAVEL.clsLUPayFrequency
        Dim objclsPensionFund As New BRASAVEL.clsPensionFund
        Dim objCompany As BRASAVEL.clsCompany

        ' These counts are set only for a new employee who joined on or after the company duty
        ' start but not after the fixed cut-off literal. They drive the rewind applied just before
        ' the function returns.
        Dim intPostonementMonthCount As Integer
        Dim intPostonementWeekCount As Integer

        Dim lngMonthlyPostponedPeriod As Long

        ' Each calendar object is created up front. Each pay-frequency case below uses only the
        ' one that matches its period length.
        objclsLUPayFrequency = New BRASAVEL.clsLUPayFrequency

        objCompany = New BRASAVEL.clsCompany
        intLoop = 1

        intPostonementWeekCount = 0
        intPostonementMonthCount = 0

        objclsCompanyMonth = New BRASAVEL.clsCompanyMonth()
        objclsCompanyTwoWeek = New BRASAVEL.clsCompanyTwoWeek()
        objclsCompanyFourWeek = New BRASAVEL.clsCompanyFourWeek
        objclsCompanyWeek = New BRASAVEL.clsCompanyWeek
        objclsPay = New BRASAVEL.clsPay

        '*************************************************************
        '11/11/04 - Corrected to use new function to determine tax
        'year in which PRP type belongs
        '*************************************************************

        On Error GoTo PROC_ERR

        ' For monthly pay the period number starts as the passed tax month, so it holds a value
        ' before any monthly lookup assigns it.
        If vlngPayFrequency = modEnums.qgPayFrequency.qgMonthly Then  'for WM in the event that the first payday is not in April
            lngReturnedPostponedPeriod = vlngTaxWM
        End If

        ' The whole-month rule for new employees needs both company flags switched on and the
        ' new-employee type. Other types, or either flag off, fall to the eligible-jobholder test
        ' and then to the calendar walk.
        If (gobjGlobalData.CurrentCompany.WholeMonthPostponementOnNewEmp And gobjGlobalData.CurrentCompany.PostponeNewEmployees And vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee) Then
            intNoOfWeeksOrMonths = gobjGlobalData.CurrentCompany.PostponeAllNewEmps
            objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys

            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngLUPayFrequency, objLUPayFrequencys) Then
            End If

            ' The tax month is passed through ReturnCurrentPayPeriod with "Monthly" and the result
            ' becomes the period number. The frequency is then forced to monthly; in this branch
            ' that only affects the final rewind, whose counts stay zero because they are set only
            ' inside the calendar walk, which this branch skips.
            lngMonthlyPostponedPeriod = vlngTaxWM
            ReturnCurrentPayPeriod("Monthly", lngMonthlyPostponedPeriod)
            vlngPayFrequency = modEnums.qgPayFrequency.qgMonthly
            lngReturnedPostponedPeriod = lngMonthlyPostponedPeriod
            ' This flag makes the calendar walk below skip, so the date set here is the one
            ' returned.
            blnWholeMonthPostponement = True

            'Calculate Postponement date for new employees at 
            'adjusted whole month boundary
            If CDate2Julian(vdtmJoinDate) > CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) Then

                ' The date is the day before a month boundary: the join date plus
                ' PostponeAllNewEmps + 1 months, less one day. With a setting of 3, a join on the
                ' 10th gives the 9th of the fourth month after. DateAdd clamps to month end, so a
                ' join on the 31st lands on the last day of a shorter month before the day is
                ' taken off. If the join date is not after DutyStart, no date is set here and the
                ' caller's value passes through.
                rdtmPostponementDate = DateAdd(DateInterval.Month, gobjGlobalData.CurrentCompany.PostponeAllNewEmps + 1, vdtmJoinDate)
                rdtmPostponementDate = DateAdd(DateInterval.Day, -1, rdtmPostponementDate)
                blnCalculateMonthlyPeriod = True

            End If

        Else

            'Calculate Postponement date for eligible jobholders at 
            'adjusted whole month boundary
            If gobjGlobalData.CurrentCompany.WholeMonthPostponementOnEJ And gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                ' Same whole-month rule for eligible jobholders, counted from the pay reference
                ' start instead of the join date. With PostponeAllEJs of 2, the result is three
                ' months after the pay reference start, less one day.
                intNoOfWeeksOrMonths = gobjGlobalData.CurrentCompany.PostponeAllEJs

                rdtmPostponementDate = vdtmPayReferenceStartDate.AddMonths(intNoOfWeeksOrMonths + 1)
                rdtmPostponementDate = rdtmPostponementDate.AddDays(-1)
                ' Leaves at once: the final rewind is skipped, and the result is False because the
                ' function's return value has not been assigned.
                Exit Function
            End If

        End If


        ' Main route, taken by every case that the whole-month new-employee rule did not handle.
        If Not (blnWholeMonthPostponement) Then
            ' For any type other than eligible jobholder and new employee, a company that defines
            ' its own staging postponement gets DelayAssessmentDate directly. It is formatted as
            ' text and converted back to Date on assignment. No calendar walk runs, and the rewind
            ' counts stay zero.
            If gobjGlobalData.CurrentCompany.DefineOwnPostponementOnStaging And gobjGlobalData.CurrentCompany.PostponeAssessonStaging And (vlngPostponementType <> modEnums.qgPostponementType.qgEligibleJobHolder And vlngPostponementType <> modEnums.qgPostponementType.qgNewEmployee) Then
                rdtmPostponementDate = FormatString(gobjGlobalData.CurrentCompany.DelayAssessmentDate, DateFormat())

            Else

                ' Window start and the point the calendar walk measures from. It is reassigned
                ' below for new employees and for eligible jobholders.
                Dim datDutyStart As Date

                'amended to take variable below
                datDutyStart = gobjGlobalData.CurrentCompany.DutyStart

                ' When the join date is on or after the company duty start and new employees are
                ' postponed, the window starts at the join date if it is after the fixed cut-off
                ' literal, and otherwise at the literal itself. The string is turned into a Date
                ' by Visual Basic's implicit conversion, which follows the current culture's date
                ' format.
                If CDate2Julian(vdtmJoinDate) >= CDate2Julian(datDutyStart) And
                    gobjGlobalData.CurrentCompany.PostponeNewEmployees Then
                    'to ensure new employees besides ones whos joindate after 6th April 2017, also get postponed respectively based on their JoinDate and postponementperiod

                    If CDate2Julian(vdtmJoinDate) > CDate2Julian("06/04/2017") Then
                        datDutyStart = vdtmJoinDate
                    Else
                        datDutyStart = "06/04/2017"

                        ' With eligible-jobholder postponement off and a type other than eligible
                        ' jobholder, this counts the weeks or months from the join date to the tax
                        ' year start, which is positive when the join date is earlier. Frequency
                        ' values 2, 3 and 4 get a week count and value 1 a month count; any other
                        ' value leaves both at zero.
                        If Not gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType <> modEnums.qgPostponementType.qgEligibleJobHolder Then

                            ' DateDiff with WeekOfYear and Sunday as first day counts Sunday
                            ' boundaries crossed, not blocks of seven days. Two dates three days
                            ' apart can therefore give 1 or 0.
                            Select Case vlngPayFrequency
                                'whole week
                                Case 2, 3, 4
                                    'get the exact week number 
                                    intPostonementWeekCount = DateDiff(DateInterval.WeekOfYear, vdtmJoinDate, clsConstTaxYear.clsDates.dtmTaxYearStart, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                Case 1
                                    intPostonementMonthCount = DateDiff(DateInterval.Month, vdtmJoinDate, clsConstTaxYear.clsDates.dtmTaxYearStart, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                            End Select

                        End If
                    End If

                End If

                ' Eligible jobholders whose postponement is enabled measure from their own pay
                ' reference start rather than from the duty start.
                If gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                    datDutyStart = vdtmPayReferenceStartDate

                    ' DateAdd by months keeps the day of month where it can and clamps it to month
                    ' end otherwise, so a start on the 30th can end on the last day of a shorter
                    ' month.
                    datAssessmentDate = DateAdd(DateInterval.Month, 3, vdtmPayReferenceStartDate)
                Else
                    datAssessmentDate = DateAdd(DateInterval.Month, 3, datDutyStart)

                End If

                ' The PRP definition is derived from the aligned-to-tax-period flag. The monthly
                ' case tests it, and every GetPayReferencePeriod call receives it.
                Call objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intPRPDefinition, vblnPRPalignedToTaxperiod)
                '*************************************************************
                Select Case vlngPayFrequency

                    ' The weekly case. The two-weekly, four-weekly and monthly cases repeat the
                    ' same shape with steps of 14 days, 28 days and one month, and with period
                    ' caps of 54, 56 and 12 in place of 53.
                    Case modEnums.qgPayFrequency.qgWeekly
                        ' Eligible jobholders with postponement enabled start from the passed tax
                        ' week. Here, unlike the two- and four-weekly cases, new employees still
                        ' go through the payslip or calendar lookup.
                        If gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                            lngReturnedPostponedPeriod = vlngTaxWM
                        Else
                            If vblnPRPalignedToTaxperiod Then
                                ' When periods align to the tax period, the start is the tax week
                                ' that contains the join date.
                                Call objclsPay.GetTaxWMFromPayslipDate(vdtmJoinDate, GalneRen.Payroll.Enums.PayFrequency.PayFrequencyWeekly, lngReturnedPostponedPeriod)

                            Else
                                ' Otherwise the company's week calendar maps the window start to a
                                ' period, and the Boolean it returns becomes this function's
                                ' result.
                                blnCalculateMonthlyPeriod = objclsCompanyWeek.GetPeriodFromDate(gobjGlobalData.CurrentCompany.PKCompany, vlngenmPayPeriodPRPType, datDutyStart, lngReturnedPostponedPeriod)
                            End If
                        End If
                        ' Default result is the window start. It stays as that if the company
                        ' weeks cannot be loaded.
                        rdtmPostponementDate = datDutyStart
                        objclsCompanyWeeks = New VELRERIX.clsCompanyWeeks
                        ' Every later step reads Item(1) as the first period of the year, so it
                        ' relies on the loaded collection having rows.
                        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objclsCompanyWeeks) Then

                            'PRP aligned with end of pay reference period and first pay day coincides with first uplift
                            If objclsCompanyWeeks.Item(1).PayDate = objclsCompanyWeeks.Item(1).WeekEndDate Then
                                blnFirstUplift = True
                            End If

                            'Calculate postponement date for staging
                            If vlngPostponementType = modEnums.qgPostponementType.qgStaging Then
                                ' The postponement length comes from the company's weekly settings
                                ' for the current type.
                                intPostCount = gobjGlobalData.CurrentCompany.WeeklyPostponement
                            ElseIf vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                intPostCount = gobjGlobalData.CurrentCompany.WeeklyPostponementNewEmp
                            ElseIf vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                                intPostCount = gobjGlobalData.CurrentCompany.WeeklyPostponementEJ
                            End If

                            ' Weekly realignment runs for every type except eligible jobholder,
                            ' and only when the company DutyStart is before the fixed cut-off
                            ' literal. The two-weekly, four-weekly and monthly cases do the same.
                            If (CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) < CDate2Julian("01/04/2017")) And vlngPostponementType <> qgPostponementType.qgEligibleJobHolder Then   'make sure duty start date before 1 April 2017

                                ' Anchor for realignment. When aligned, it is the day after the
                                ' first tax week's end as returned by ReturnStartandEndTaxWeek.
                                ' Otherwise it is the day after the first row's pay date or its
                                ' week end date, chosen by PRP type.
                                If vblnPRPalignedToTaxperiod Then

                                    Call ReturnStartandEndTaxWeek(objclsCompanyWeeks.Item(1).WeekNumber, datTaxYearStart, datMaxStartDate, "Weekly") ' to handle assessment date when it is different from postponement date
                                    datTempStartDate = DateAdd(DateInterval.Day, 1, datMaxStartDate)

                                    datClonedTaxYearStartDate = datTempStartDate
                                Else
                                    If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                        datTempStartDate = DateAdd(DateInterval.Day, 1, objclsCompanyWeeks.Item(1).PayDate)
                                    Else
                                        datTempStartDate = DateAdd(DateInterval.Day, 1, objclsCompanyWeeks.Item(1).WeekEndDate)
                                    End If
                                    datClonedTaxYearStartDate = datTempStartDate
                                End If

                                ' New employees are positioned in two phases before the shared
                                ' step-back loop.
                                If vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                    If CDate2Julian(vdtmJoinDate) < CDate2Julian("06/04/2017") Then  ' this is for new employees whos joindate is before previous duty start

                                        ' For a join before the fixed cut-off literal, this steps
                                        ' back a week at a time until the anchor falls strictly
                                        ' before the join date.
                                        Do While Not CDate2Julian(datClonedTaxYearStartDate) < CDate2Julian(vdtmJoinDate)
                                            datClonedTaxYearStartDate = DateAdd(DateInterval.WeekOfYear, -1, datClonedTaxYearStartDate)
                                        Loop
                                    End If
                                    ' This then steps forward until the anchor is strictly after
                                    ' the window start. The next loop takes it back one step, to
                                    ' the last weekly boundary on or before the window start.
                                    Do While Not CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart)
                                        datClonedTaxYearStartDate = DateAdd(DateInterval.WeekOfYear, 1, datClonedTaxYearStartDate)
                                    Loop
                                End If

                                ' This applies to all types. Example: an anchor 10 days after the
                                ' window start becomes 3 days after, then 4 days before, and the
                                ' loop stops there.
                                Do Until CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datDutyStart)
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Day, -7, datClonedTaxYearStartDate)
                                Loop

                                ' Each pass moves one week on. A date is accepted only on the pass
                                ' where the count equals intPostCount, and only if it lies after
                                ' the window start and on or before the assessment date. With
                                ' intPostCount 2, passes at counts 0, 1 and 2 reach the anchor
                                ' plus 21 days. If that date is out of the window, the count
                                ' reaches 3 and the loop ends with nothing accepted.
                                Do Until intTempPostCount > intPostCount
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Day, 7, datClonedTaxYearStartDate)
                                    If CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datAssessmentDate) _
                                        And CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart) _
                                        And intTempPostCount = intPostCount Then
                                        rdtmPostponementDate = FormatString(datClonedTaxYearStartDate, DateFormat())
                                        blnResetAssessmentDateToPostponementDate = True
                                        Exit Do
                                    End If
                                    intTempPostCount = intTempPostCount + 1
                                Loop

                            End If

                            ' Remaining periods to add to the starting period. If realignment did
                            ' not run it is the full count. If the loop ended without acceptance
                            ' it is intPostCount minus (intPostCount + 1), which is -1 in the
                            ' weekly case.
                            intPostCount = intPostCount - intTempPostCount
                            If Not blnResetAssessmentDateToPostponementDate Then
                                ' Example: starting period 50 with 5 still to add gives 55, which
                                ' passes 53, so the pay reference period lookup is used instead of
                                ' the company week rows.
                                If lngReturnedPostponedPeriod + intPostCount > 53 Then
                                    blnWholeMonthAdjusted = True
                                End If
                                If blnWholeMonthAdjusted Then
                                    ' The target period, the employee, the PRP definition and
                                    ' type, the company and the adjusted flag all go to
                                    ' GetPayReferencePeriod, and the date it leaves in
                                    ' datMaxStartDate is taken as the result.
                                    Call objclsPensionFund.GetPayReferencePeriod(clsConstTaxYear.clsDates.dtmTaxYearStart, datTaxYearStart, datMaxStartDate, vlngFKLUPayFrequency, lngReturnedPostponedPeriod + intPostCount, vlngPKEmployee, intPRPDefinition, vlngenmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany, blnWholeMonthAdjusted)
                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())

                                Else
                                    ' Picks the first week numbered at or above the target.
                                    ' Starting at period 10 with 3 to add, that is the first row
                                    ' numbered 13 or more. If no row qualifies, the date stays at
                                    ' the window start.
                                    For Each objCompanyWeek In objclsCompanyWeeks.CollectionObj
                                        If objCompanyWeek.WeekNumber >= lngReturnedPostponedPeriod + intPostCount Then
                                            If vblnPRPalignedToTaxperiod Then
                                                Call ReturnStartandEndTaxWeek(objCompanyWeek.WeekNumber, datTaxYearStart, datMaxStartDate, "Weekly") ' to handle assessment date when it is different from postponement date
                                                ' And binds tighter than Or, so this reads as
                                                ' (within the window) Or eligible jobholder. An
                                                ' aligned week outside the window is passed over,
                                                ' and the search moves on to the next row.
                                                If CDate2Julian(datMaxStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datMaxStartDate) >= CDate2Julian(datDutyStart) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())
                                                    Exit For
                                                End If
                                            Else
                                                ' When not aligned, the first qualifying row is
                                                ' taken whatever its date, and the window check that
                                                ' follows decides whether it stands.
                                                If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                                    rdtmPostponementDate = FormatString(objCompanyWeek.PayDate, DateFormat())
                                                Else
                                                    rdtmPostponementDate = FormatString(objCompanyWeek.WeekEndDate, DateFormat())
                                                End If
                                                Exit For
                                            End If
                                        End If

                                    Next
                                End If
                                ' When the company does not postpone assessment on staging, the
                                ' staging type always gets the default column value.
                                If vlngPostponementType = modEnums.qgPostponementType.qgStaging And gobjGlobalData.CurrentCompany.PostponeAssessonStaging = False Then
                                    rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                Else
                                    ' The empty Then branch keeps the date. The range is inclusive
                                    ' at both ends here, whereas the realignment loop needs a date
                                    ' strictly after the window start. Eligible jobholders keep
                                    ' their date whatever it is.
                                    If CDate2Julian(rdtmPostponementDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(rdtmPostponementDate) >= CDate2Julian(datDutyStart) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                    Else
                                        rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                    End If
                                End If
                            End If
                        End If
                    ' Two-weekly case: same steps as weekly, with 14-day periods, counts advancing
                    ' by two and a cap of 54.
                    Case modEnums.qgPayFrequency.qgTwoWeekly
                        ' And binds tighter than Or, so this reads as (postponement enabled And
                        ' eligible jobholder) Or new employee. Every new employee starts from the
                        ' passed tax period here.
                        If gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Or vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                            lngReturnedPostponedPeriod = vlngTaxWM
                        Else

                            If vblnPRPalignedToTaxperiod Then
                                Call objclsPay.GetTaxWMFromPayslipDate(vdtmJoinDate, GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly, lngReturnedPostponedPeriod)

                            Else
                                blnCalculateMonthlyPeriod = objclsCompanyTwoWeek.GetPeriodFromDate(gobjGlobalData.CurrentCompany.PKCompany, vlngenmPayPeriodPRPType, datDutyStart, lngReturnedPostponedPeriod)
                            End If
                        End If

                        rdtmPostponementDate = datDutyStart
                        Dim objCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
                        objCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                        If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyTwoWeeks) Then

                            'PRP aligned with end of pay reference period and first pay day coincides with first uplift
                            If objCompanyTwoWeeks.Item(1).PayDate = objCompanyTwoWeeks.Item(1).WeekEndDate Then
                                blnFirstUplift = True
                            End If

                            'Calculate postponement date for staging
                            If vlngPostponementType = modEnums.qgPostponementType.qgStaging Then

                                intPostCount = gobjGlobalData.CurrentCompany.TwoWeeklyPostponement

                            ElseIf vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                intPostCount = gobjGlobalData.CurrentCompany.TwoWeeklyPostponementNewEmp
                            ElseIf vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                intPostCount = gobjGlobalData.CurrentCompany.TwoWeeklyPostponementEJ

                            End If


                            If (CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) < CDate2Julian("01/04/2017")) And vlngPostponementType <> qgPostponementType.qgEligibleJobHolder Then   'make sure duty start date before 1 April 2017

                                If vblnPRPalignedToTaxperiod Then

                                    ' The anchor is the end of the first two-week period itself,
                                    ' without the extra day used in the weekly case. The same
                                    ' holds when it is taken from the first row's pay date or week
                                    ' end date.
                                    Call ReturnStartandEndTaxWeek(objCompanyTwoWeeks.Item(1).WeekNumber, datTaxYearStart, datMaxStartDate, "2-weekly")
                                    datTempStartDate = datMaxStartDate

                                    datClonedTaxYearStartDate = datTempStartDate
                                Else
                                    If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                        datTempStartDate = objCompanyTwoWeeks.Item(1).PayDate
                                    Else
                                        datTempStartDate = objCompanyTwoWeeks.Item(1).WeekEndDate
                                    End If
                                    datClonedTaxYearStartDate = datTempStartDate
                                End If

                                If vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                    'all new employee who join the group before the DutyStart then rewind the rdtmPostponementDate to get the correct value
                                    If CDate2Julian(vdtmJoinDate) < CDate2Julian("06/04/2017") Then
                                        Do While Not CDate2Julian(datClonedTaxYearStartDate) < CDate2Julian(vdtmJoinDate)
                                            ' The rewind for an early join steps two weeks at a
                                            ' time, keeping the anchor on two-week boundaries.
                                            datClonedTaxYearStartDate = DateAdd(DateInterval.WeekOfYear, -2, datClonedTaxYearStartDate)
                                        Loop
                                    End If
                                    'all employee who join the group after the DutyStart then they used to driven by the overlap of SPRP and MPRP to get the  postponement date.
                                    'but currently there is no overlap (so the Duty start or group join date may change). 
                                    Do While Not (CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart))
                                        datClonedTaxYearStartDate = DateAdd(DateInterval.WeekOfYear, 2, datClonedTaxYearStartDate)
                                    Loop

                                End If

                                Do Until CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datDutyStart)
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Day, -14, datClonedTaxYearStartDate)
                                Loop

                                ' The count moves in twos, so a date is accepted only when
                                ' intPostCount is even. With a count of 4, passes at 0, 2 and 4
                                ' reach the anchor plus 42 days. With a count of 3, passes at 0
                                ' and 2 run, the count reaches 4, and the loop ends with nothing
                                ' accepted.
                                Do Until intTempPostCount > intPostCount
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Day, 14, datClonedTaxYearStartDate)
                                    If CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart) And intTempPostCount = intPostCount Then
                                        rdtmPostponementDate = FormatString(datClonedTaxYearStartDate, DateFormat())
                                        blnResetAssessmentDateToPostponementDate = True
                                        Exit Do
                                    End If
                                    intTempPostCount = intTempPostCount + 2
                                Loop

                            End If

                            ' After an unaccepted loop the remainder is negative: -2 for an even
                            ' count and -1 for an odd one. That lowers the target period used
                            ' below.
                            intPostCount = intPostCount - intTempPostCount
                            If Not blnResetAssessmentDateToPostponementDate Then

                                'Identify if Postponement date exceeds end of Tax Year
                                If lngReturnedPostponedPeriod + intPostCount > 54 Then
                                    blnWholeMonthAdjusted = True
                                End If

                                ' An Automatic feature set also sends the calculation to
                                ' GetPayReferencePeriod even below the cap of 54. The weekly case
                                ' has no such condition.
                                If blnWholeMonthAdjusted Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Automatic Then
                                    Call objclsPensionFund.GetPayReferencePeriod(clsConstTaxYear.clsDates.dtmTaxYearStart, datTaxYearStart, datMaxStartDate, vlngFKLUPayFrequency, lngReturnedPostponedPeriod + intPostCount, vlngPKEmployee, intPRPDefinition, vlngenmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany, blnWholeMonthAdjusted)
                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())
                                Else
                                    For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                                        If objCompanyTwoWeek.WeekNumber >= lngReturnedPostponedPeriod + intPostCount Then
                                            If vblnPRPalignedToTaxperiod Then
                                                Call ReturnStartandEndTaxWeek(objCompanyTwoWeek.WeekNumber, datTaxYearStart, datMaxStartDate, "2-weekly") ' to handle assessment date when it is different from postponement date
                                                If CDate2Julian(datMaxStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datMaxStartDate) >= CDate2Julian(datDutyStart) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())

                                                    Exit For
                                                End If

                                            Else
                                                If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                                    rdtmPostponementDate = FormatString(objCompanyTwoWeek.PayDate, DateFormat())
                                                Else
                                                    rdtmPostponementDate = FormatString(objCompanyTwoWeek.WeekEndDate, DateFormat())
                                                End If
                                                Exit For
                                            End If
                                        End If

                                    Next
                                End If
                                If vlngPostponementType = modEnums.qgPostponementType.qgStaging And gobjGlobalData.CurrentCompany.PostponeAssessonStaging = False Then
                                    rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                Else
                                    If CDate2Julian(rdtmPostponementDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(rdtmPostponementDate) >= CDate2Julian(datDutyStart) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                    Else
                                        rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                    End If
                                End If

                            End If

                        End If

                    ' Four-weekly case: 28-day periods, counts advancing by four and a cap of 56.
                    Case modEnums.qgPayFrequency.qgFourWeekly
                        ' The same operator precedence as the two-weekly case applies, so every
                        ' new employee starts from the passed tax period.
                        If gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Or vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                            lngReturnedPostponedPeriod = vlngTaxWM

                        Else
                            If vblnPRPalignedToTaxperiod Then
                                Call objclsPay.GetTaxWMFromPayslipDate(vdtmJoinDate, GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly, lngReturnedPostponedPeriod)

                            Else
                                blnCalculateMonthlyPeriod = objclsCompanyFourWeek.GetPeriodFromDate(gobjGlobalData.CurrentCompany.PKCompany, vlngenmPayPeriodPRPType, datDutyStart, lngReturnedPostponedPeriod)
                            End If
                        End If
                        rdtmPostponementDate = datDutyStart

                        Dim objCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
                        objCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
                        If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyFourWeeks) Then

                            'PRP aligned with end of pay reference period and first pay day coincides with first uplift
                            If objCompanyFourWeeks.Item(1).PayDate = objCompanyFourWeeks.Item(1).WeekEndDate Then
                                blnFirstUplift = True
                            End If

                            'Calculate postponement date for staging
                            If vlngPostponementType = modEnums.qgPostponementType.qgStaging Then

                                intPostCount = gobjGlobalData.CurrentCompany.FourWeeklyPostponement

                            ElseIf vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                intPostCount = gobjGlobalData.CurrentCompany.FourWeeklyPostponementNewEmp
                            ElseIf vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                intPostCount = gobjGlobalData.CurrentCompany.FourWeeklyPostponementEJ

                            End If

                            If (CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) < CDate2Julian("01/04/2017")) And vlngPostponementType <> qgPostponementType.qgEligibleJobHolder Then   'make sure duty start date before 1 April 2017

                                If vblnPRPalignedToTaxperiod Then

                                    ' The anchor is the end of the first four-week period, with no
                                    ' day added.
                                    Call ReturnStartandEndTaxWeek(objCompanyFourWeeks.Item(1).WeekNumber, datTaxYearStart, datMaxStartDate, "4-weekly")
                                    datTempStartDate = datMaxStartDate
                                    datClonedTaxYearStartDate = datTempStartDate
                                Else
                                    If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                        datTempStartDate = objCompanyFourWeeks.Item(1).PayDate
                                    Else
                                        datTempStartDate = objCompanyFourWeeks.Item(1).WeekEndDate
                                    End If
                                    datClonedTaxYearStartDate = datTempStartDate
                                End If

                                If vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                    'all new employee who join the group before the DutyStart then rewind the rdtmPostponementDate to get the correct value
                                    If CDate2Julian(vdtmJoinDate) < CDate2Julian("06/04/2017") Then
                                        Do While Not CDate2Julian(datClonedTaxYearStartDate) < CDate2Julian(vdtmJoinDate)
                                            datClonedTaxYearStartDate = DateAdd(DateInterval.WeekOfYear, -4, datClonedTaxYearStartDate)
                                        Loop
                                    End If
                                    'all employee who join the group after the DutyStart then they used to driven by the overlap of SPRP and MPRP to get the  postponement date.
                                    'but currently there is no overlap (so the Duty start or group join date may change). 
                                    Do While Not (CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart))
                                        datClonedTaxYearStartDate = DateAdd(DateInterval.WeekOfYear, 4, datClonedTaxYearStartDate)
                                    Loop

                                End If

                                Do Until CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datDutyStart)
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Day, -28, datClonedTaxYearStartDate)
                                Loop

                                Do Until intTempPostCount > intPostCount
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Day, 28, datClonedTaxYearStartDate)
                                    If CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart) And intTempPostCount = intPostCount Then
                                        rdtmPostponementDate = FormatString(datClonedTaxYearStartDate, DateFormat())
                                        blnResetAssessmentDateToPostponementDate = True
                                        Exit Do
                                    End If
                                    ' With a count of 8, passes at 0, 4 and 8 reach the anchor
                                    ' plus 84 days. A count that is not a multiple of four is
                                    ' never matched, and the loop ends at the next multiple of
                                    ' four above it.
                                    intTempPostCount = intTempPostCount + 4
                                Loop

                            End If
                            intPostCount = intPostCount - intTempPostCount
                            If Not blnResetAssessmentDateToPostponementDate Then

                                'Identify if Postponement date exceeds end of Tax Year
                                If lngReturnedPostponedPeriod + intPostCount > 56 Then
                                    blnWholeMonthAdjusted = True
                                End If

                                ' As in the two-weekly case, an Automatic feature set forces the
                                ' pay reference period lookup below the cap.
                                If blnWholeMonthAdjusted Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Automatic Then
                                    Call objclsPensionFund.GetPayReferencePeriod(clsConstTaxYear.clsDates.dtmTaxYearStart, datTaxYearStart, datMaxStartDate, vlngFKLUPayFrequency, lngReturnedPostponedPeriod + intPostCount, vlngPKEmployee, intPRPDefinition, vlngenmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany, blnWholeMonthAdjusted)
                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())
                                Else
                                    For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                                        If objCompanyFourWeek.WeekNumber >= lngReturnedPostponedPeriod + intPostCount Then
                                            If vblnPRPalignedToTaxperiod Then
                                                Call ReturnStartandEndTaxWeek(objCompanyFourWeek.WeekNumber, datTaxYearStart, datMaxStartDate, "4-weekly") '14/02/06 to handle assessment date when it is different from postponement date
                                                If CDate2Julian(datMaxStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datMaxStartDate) >= CDate2Julian(datDutyStart) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())

                                                    Exit For
                                                End If
                                            Else
                                                If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                                    rdtmPostponementDate = FormatString(objCompanyFourWeek.PayDate, DateFormat())
                                                Else
                                                    rdtmPostponementDate = FormatString(objCompanyFourWeek.WeekEndDate, DateFormat())
                                                End If
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                                If vlngPostponementType = modEnums.qgPostponementType.qgStaging And gobjGlobalData.CurrentCompany.PostponeAssessonStaging = False Then
                                    rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                Else
                                    If (CDate2Julian(rdtmPostponementDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(rdtmPostponementDate) >= CDate2Julian(datDutyStart)) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                    Else
                                        rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                    End If
                                End If

                            End If
                        End If

                    ' Monthly case: steps of one calendar month and a cap of 12.
                    Case modEnums.qgPayFrequency.qgMonthly
                        If gobjGlobalData.CurrentCompany.EnableEJPostponement And vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                            ' Eligible jobholders with postponement enabled default to their pay
                            ' reference start and start from the passed tax month.
                            rdtmPostponementDate = vdtmPayReferenceStartDate

                            lngReturnedPostponedPeriod = vlngTaxWM

                        Else
                            rdtmPostponementDate = datDutyStart
                            ' For this PRP definition the month is worked out from the window
                            ' start by ReturnMonthFromPayslipDate. Otherwise the company month
                            ' calendar is used, and its Boolean becomes the result.
                            If intPRPDefinition = 3 Then
                                Call ReturnMonthFromPayslipDate(datDutyStart, lngReturnedPostponedPeriod) ' return correct 054 date
                            Else
                                blnCalculateMonthlyPeriod = objclsCompanyMonth.GetPeriodFromDate(gobjGlobalData.CurrentCompany.PKCompany, vlngenmPayPeriodPRPType, datDutyStart, lngReturnedPostponedPeriod)
                            End If
                        End If

                        Dim objCompanyMonths As VELRERIX.clsCompanyMonths
                        objCompanyMonths = New VELRERIX.clsCompanyMonths
                        ' As in the other cases, everything below relies on the company months
                        ' loading and on Item(1) being the first month.
                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCompanyMonths) Then

                            'PRP aligned with end of pay reference period and first pay day coincides with first uplift
                            If objCompanyMonths.Item(1).PayDate = objCompanyMonths.Item(1).MonthEndDate Then
                                blnFirstUplift = True
                            End If

                            'Calculate postponement date for staging
                            If intPostCount = 0 And blnWholeMonthPostponement = False And blnEJPostponementSet = False Then

                                ' The count is filled only while it is still zero and neither
                                ' whole-month flag is set. It then comes from the company's
                                ' monthly settings for the current type.
                                If vlngPostponementType = modEnums.qgPostponementType.qgStaging Then
                                    intPostCount = gobjGlobalData.CurrentCompany.MonthlyPostponement
                                ElseIf vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                    intPostCount = gobjGlobalData.CurrentCompany.MonthlyPostponementNewEmp
                                ElseIf vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                    intPostCount = gobjGlobalData.CurrentCompany.MonthlyPostponementEJ

                                End If
                            End If
                            If (CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) < CDate2Julian("01/04/2017")) And vlngPostponementType <> qgPostponementType.qgEligibleJobHolder Then   'make sure duty start date before 1 April 2017

                                If vblnPRPalignedToTaxperiod Then

                                    'This wraps the PayRefend date 01/04/2017 to 06/04/2017 BUT NOT TAXWEEK
                                    'Don't need to bank on .StartDate & .EndDate for the postponement date calculations
                                    Call ReturnStartandEndTaxWeek(objCompanyMonths.Item(1).MonthNumber, datTaxYearStart, datMaxStartDate, "Monthly")
                                    ' The anchor is one month before the first tax month's end
                                    ' date from ReturnStartandEndTaxWeek. The non-aligned anchor
                                    ' is likewise one month before the first row's pay date or
                                    ' month end date.
                                    datTempStartDate = DateAdd(DateInterval.Month, -1, datMaxStartDate)

                                    datClonedTaxYearStartDate = datTempStartDate
                                Else
                                    If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                        datTempStartDate = DateAdd(DateInterval.Month, -1, objCompanyMonths.Item(1).PayDate)
                                    Else
                                        datTempStartDate = DateAdd(DateInterval.Month, -1, objCompanyMonths.Item(1).MonthEndDate)
                                    End If
                                    datClonedTaxYearStartDate = datTempStartDate
                                End If

                                If vlngPostponementType = modEnums.qgPostponementType.qgNewEmployee Then
                                    'all new employee who join the group before the DutyStart then rewind the rdtmPostponementDate to get the correct value
                                    If CDate2Julian(vdtmJoinDate) < CDate2Julian("06/04/2017") Then
                                        Do While Not CDate2Julian(datClonedTaxYearStartDate) < CDate2Julian(vdtmJoinDate)
                                            ' Steps back a month at a time until the anchor is
                                            ' strictly before the join date.
                                            datClonedTaxYearStartDate = DateAdd(DateInterval.Month, -1, datClonedTaxYearStartDate)
                                        Loop
                                    End If
                                    'all employee who join the group after the DutyStart then they used to driven by the overlap of SPRP and MPRP to get the  postponement date.
                                    'but currently there is no overlap (so the Duty start or group join date may change). 
                                    Do While Not (CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart))
                                        datClonedTaxYearStartDate = DateAdd(DateInterval.Month, 1, datClonedTaxYearStartDate)
                                    Loop

                                End If

                                ' Monthly steps clamp the day to month end. Going back from the
                                ' 31st into a 30-day month gives the 30th, and later steps forward
                                ' stay on the 30th.
                                Do Until CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datDutyStart)
                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Month, -1, datClonedTaxYearStartDate)
                                Loop

                                ' Each pass moves one month on, so an accepted date lies
                                ' intPostCount + 1 months after the anchor. With a count of 1,
                                ' that is two months after it.
                                Do Until intTempPostCount > intPostCount


                                    datClonedTaxYearStartDate = DateAdd(DateInterval.Month, 1, datClonedTaxYearStartDate)
                                    If CDate2Julian(datClonedTaxYearStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datClonedTaxYearStartDate) > CDate2Julian(datDutyStart) And intTempPostCount = intPostCount Then


                                        rdtmPostponementDate = FormatString(datClonedTaxYearStartDate, DateFormat())

                                        blnResetAssessmentDateToPostponementDate = True

                                        Exit Do
                                    End If
                                    intTempPostCount = intTempPostCount + 1
                                Loop

                            End If

                            ' Unlike the week-based cases, this case adds intPostCount without
                            ' taking intTempPostCount off first.
                            If Not blnResetAssessmentDateToPostponementDate Then
                                ' Example: starting month 11 with 3 to add gives 14, which passes
                                ' 12, so the pay reference period lookup is used.
                                If lngReturnedPostponedPeriod + intPostCount > 12 _
                                Then
                                    blnWholeMonthAdjusted = True
                                End If

                                ' The adjusted or Automatic route gets the date from
                                ' GetPayReferencePeriod using the target month.
                                If blnWholeMonthAdjusted Or gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Automatic Then

                                    'calculating the PostponedPeriod date in context of change of PRP type
                                    'code changed is passed the adjusted lngPostponedPeriod to GetPayReferencePeriod
                                    Call objclsPensionFund.GetPayReferencePeriod(clsConstTaxYear.clsDates.dtmTaxYearStart, datTaxYearStart, datMaxStartDate, vlngFKLUPayFrequency, lngReturnedPostponedPeriod + intPostCount, vlngPKEmployee, intPRPDefinition, vlngenmPayPeriodPRPType, gobjGlobalData.CurrentCompany.PKCompany, blnWholeMonthAdjusted)
                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())

                                Else
                                    For Each objCompanyMonth In objCompanyMonths.CollectionObj
                                        ' This matches on MonthNumber, with the same aligned and
                                        ' non-aligned handling as the week-based searches.
                                        If objCompanyMonth.MonthNumber >= lngReturnedPostponedPeriod + intPostCount Then
                                            If vblnPRPalignedToTaxperiod Then
                                                Call ReturnStartandEndTaxWeek(objCompanyMonth.MonthNumber, datTaxYearStart, datMaxStartDate, "Monthly") ' to handle assessment date when it is different from postponement date

                                                If CDate2Julian(datMaxStartDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(datMaxStartDate) >= CDate2Julian(datDutyStart) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then
                                                    rdtmPostponementDate = FormatString(datMaxStartDate, DateFormat())
                                                    Exit For
                                                End If

                                            Else
                                                If vlngenmPayPeriodPRPType = GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PRPisPayDate Then
                                                    rdtmPostponementDate = FormatString(objCompanyMonth.PayDate, DateFormat())
                                                Else
                                                    rdtmPostponementDate = FormatString(objCompanyMonth.MonthEndDate, DateFormat())
                                                End If
                                                Exit For
                                            End If
                                        End If

                                    Next
                                End If

                                ' The same staging override and window check as the other
                                ' frequencies, here with explicit parentheses around the window
                                ' test.
                                If vlngPostponementType = modEnums.qgPostponementType.qgStaging And gobjGlobalData.CurrentCompany.PostponeAssessonStaging = False Then
                                    rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                Else
                                    If (CDate2Julian(rdtmPostponementDate) <= CDate2Julian(datAssessmentDate) And CDate2Julian(rdtmPostponementDate) >= CDate2Julian(datDutyStart)) Or vlngPostponementType = modEnums.qgPostponementType.qgEligibleJobHolder Then

                                    Else
                                        rdtmPostponementDate = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE

                                    End If
                                End If

                            End If
                        End If
                End Select
            End If

        End If

        ' Runs only when the early-join counts were set. Week-based frequencies move back by the
        ' counted calendar weeks, one week per count whatever the period length. Monthly moves
        ' back by the counted months. Example: a count of 3 with weekly pay moves the date back 21
        ' days.
        If intPostonementWeekCount > 0 Or intPostonementMonthCount > 0 Then
            Select Case vlngPayFrequency
                Case modEnums.qgPayFrequency.qgWeekly, modEnums.qgPayFrequency.qgTwoWeekly, modEnums.qgPayFrequency.qgFourWeekly
                    rdtmPostponementDate = DateAdd(DateInterval.WeekOfYear, -intPostonementWeekCount, rdtmPostponementDate)
                Case modEnums.qgPayFrequency.qgMonthly
                    rdtmPostponementDate = DateAdd(DateInterval.Month, -intPostonementMonthCount, rdtmPostponementDate)
            End Select

        End If

        ' Returns True when the new-employee whole-month rule set a date, or the Boolean from the
        ' last GetPeriodFromDate call. Paths that set neither return False.
        ReturnPostponementDate = blnCalculateMonthlyPeriod

        ' Stops normal flow before the error handler, which runs only when an error is raised.
        Exit Function
' Only an error whose Source is NORSAVEL, in any case, is relabelled with this function's name.
' The number and description are raised unchanged.
PROC_ERR:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modMain.ReturnPostponementDate"
            Call .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Module
