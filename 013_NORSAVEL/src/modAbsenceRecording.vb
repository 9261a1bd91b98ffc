Imports NORSAVEL.modDeclarations
Imports VELRERIX

Module modAbsenceRecording

    ''' <summary>
    ''' This is the prefix the error handlers put on re-tagged error sources.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "modAbsenceRecording"

    ''' <summary>
    ''' Replaces rdtmPayDate with the closest pay date on or before it, falling back to
    ''' last-year pays when no current pay qualifies. Only dates 0 to 364 days back count, and
    ''' on a tie the first one met is kept. When nothing qualifies, rdtmPayDate is still
    ''' overwritten with DateNotDefined() and False is returned.
    ''' </summary>
    Public Function FindPreviousPayDate(ByRef rdtmPayDate As Date, _
                                        ByVal vlngPKEmployee As Object) As Boolean
        '----------------------------------------------------------------------------
        'Procedure   : FindPreviousPayDate
        'Description : Finds the Pay Date just before the input date for an employee
        '----------------------------------------------------------------------------
        'Modification history:
        '
        '   Date    Reason
        '06.01.09   BUG 12792 Remove empty dates by using DateNotDefined()
        '16.09.10   BUG 15234 - If no pay date is found then must get last year pay information from LastYearPay table
        '----------------------------------------------------------------------------
        Const PROCEDURE_NAME As String = "FindPreviousPayDate"

        On Error GoTo PROC_ERR

        Dim cllPays As clsPays
        Dim cllLastYearPays As clsLastYearPays
        Dim objPay As clsPay
        Dim lngDaysDifference As Integer
        Dim lngCurrentLowestDifference As Integer
        Dim lngPKEmployee As Integer
        Dim dtmCurrentPayDate As Date
        Dim blnFound As Boolean
        Dim lngCtr As Integer

        lngPKEmployee = vlngPKEmployee

        ' Starting at 365 with a strict less-than limits the match to pay dates less than a
        ' year before the target.
        lngCurrentLowestDifference = 365
        dtmCurrentPayDate = DateNotDefined()

        cllPays = New clsPays

        If gobjVELRERIX.TorteTecSelectPayForEmployee(lngPKEmployee, cllPays) = True Then
            blnFound = False
            For Each objPay In cllPays.CollectionObj
                lngDaysDifference = DateDiff(Interval:=DateInterval.Day, date1:=objPay.PayDate, _
                                                date2:=rdtmPayDate)
                ' A difference of zero is accepted, so a pay on the target date itself
                ' matches.
                If (lngDaysDifference < lngCurrentLowestDifference) And (lngDaysDifference >= 0) Then
                    lngCurrentLowestDifference = lngDaysDifference
                    dtmCurrentPayDate = objPay.PayDate
                    blnFound = True
                End If
            Next objPay

        End If


        If blnFound = False Then
            'Test against last year pay and last year pay deductions
            cllLastYearPays = New clsLastYearPays
            ' The fallback reads the current employee's last-year pays from gobjGlobalData,
            ' not those of vlngPKEmployee.
            If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllLastYearPays) Then
                ' No current pay qualified, so lngCurrentLowestDifference is still 365 here.
                For lngCtr = cllLastYearPays.Count To 1 Step -1
                    lngDaysDifference = DateDiff(Interval:=DateInterval.Day, date1:=cllLastYearPays.Item(lngCtr).PayDate, _
                                    date2:=rdtmPayDate)
                    If (lngDaysDifference < lngCurrentLowestDifference) And (lngDaysDifference >= 0) Then
                        lngCurrentLowestDifference = lngDaysDifference
                        dtmCurrentPayDate = cllLastYearPays.Item(lngCtr).PayDate
                        blnFound = True
                    End If
                Next lngCtr
            End If
        End If

        ' This is written back even when nothing was found.
        rdtmPayDate = dtmCurrentPayDate

        FindPreviousPayDate = blnFound

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' Errors whose source is NORSAVEL are re-tagged with the module and procedure name
        ' before being raised again. Other sources pass through unchanged, and the same
        ' handler pattern is used throughout the module.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Works out average weekly earnings for the sickness being entered on
    ''' frmPayAdditionDeductions. For SSP, a positive average carried by a linked PIW is used as
    ''' it is. Otherwise it averages NI gross pay over at least 56 days ending at the pay date
    ''' on or before rdtmPayDate, adding last-year pays from the last 56 days. Returns False
    ''' when no average can be produced, when pays are irregular, or when the result shows as
    ''' 0.00. rlngDivisor reports the weeks or months divided by.
    ''' </summary>
    Public Function CalculateAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double, _
                                                    ByRef rdtmPayDate As Date, _
                                                    ByVal vlngPKEmployee As Long, _
                                                    ByVal vlngTaxWm As Integer, _
                                                    ByRef rlngDivisor As Integer, _
                                                    Optional ByVal vblnSSP As Boolean = False) As Boolean
        'Variables
        On Error GoTo PROC_ERROR

        Dim blnFoundPayDate As Boolean
        Dim blnFirstPayDate As Boolean
        Dim blnFound As Boolean
        Dim blnLinkedSSPNotDue As Boolean
        Dim blnPreviousEmployerPayLinked As Boolean
        Dim blnPreviousLastYearPayLinked As Boolean
        Dim blnFTEmployeeCalculated As Boolean
        Dim blnDivisorCalculated As Boolean
        Dim dtmFirstPossiblePayDate As Date
        Dim dtmEndIndefinitePeriod As Date
        Dim dtmPayDate As Date
        Dim intMonthlyDivisor As Integer
        Dim lngPayFrequency As qgPayFrequencyEnum
        Dim cllPayFrequency As clsLUPayFrequencys
        Dim cllPayNIs As clsPayNIs
        Dim objPayNI As clsPayNI
        Dim cllPays As clsPays
        Dim cllPaySicks As clsPaySicks
        Dim objPay As clsPay
        Dim objPaySick As clsPaySick
        Dim objTempPaySick As New clsPaySick
        Dim dblNewEENi As Double
        Dim dblNIEarningsTotal As Double
        Dim dblNumberOfWeeks As Double
        Dim dblLinkedAverageWeeklyEarnings As Double
        Dim dtmStartPIW As Date
        Dim dtmEndPIW As Date
        Dim dtmDateSearch As Date
        Dim strLinkedPayFrequency As String
        Dim strLinkedPayMessage As String = ""
        Dim blnSSPDaysChanged As Boolean
        Dim lngDivisor As Integer
        Dim lngLinkedWaitingDays As Integer
        Dim intFirstRecord As Integer
        Dim lngPKEmployee As Integer
        Dim dtmTempPayDate As Date


        ' The sickness dates come from the open frmPayAdditionDeductions form. When either box
        ' is empty, ReturnPayPeriodStartAndEnd supplies the pay period for vlngTaxWm so the
        ' missing date can be filled.
        If (NORSAVEL.frmPayAdditionDeductions.mecStartDate.Text = DateEmpty()) Or _
                      (NORSAVEL.frmPayAdditionDeductions.mecEndDate.Text = DateEmpty()) Then
            Call ReturnPayPeriodStartAndEnd(vlngTaxWm, vlngPKEmployee, dtmPayDate, dtmEndIndefinitePeriod)
        End If

        If NORSAVEL.frmPayAdditionDeductions.mecStartDate.Text = DateEmpty() Then
            objTempPaySick.SickStartDate = FormatString(CStr(dtmPayDate), "dd/MM/yyyy")
        Else
            objTempPaySick.SickStartDate = NORSAVEL.frmPayAdditionDeductions.mecStartDate.Text
        End If

        If NORSAVEL.frmPayAdditionDeductions.mecEndDate.Text = DateEmpty() Then
            objTempPaySick.SickEndDate = FormatString(CStr(dtmEndIndefinitePeriod), "dd/MM/yyyy")
        Else
            objTempPaySick.SickEndDate = NORSAVEL.frmPayAdditionDeductions.mecEndDate.Text
        End If

        ' This must run first, because FindLinkedPIW measures the gap from
        ' objTempPaySick.StartPIW.
        Call SetPIWForPaySick(objTempPaySick)
        cllPaySicks = New clsPaySicks
        ' intFirstRecord is never assigned, so the linked search always runs as a non-first
        ' record. The linked earnings are used only for SSP and only when above zero;
        ' otherwise the pay-history average below is worked out.
        If FindLinkedPIW(objTempPaySick, cllPaySicks, blnLinkedSSPNotDue, dtmStartPIW, dblNumberOfWeeks, strLinkedPayMessage, lngLinkedWaitingDays, Not (intFirstRecord = 0), dblLinkedAverageWeeklyEarnings, blnPreviousEmployerPayLinked) = True Then
            If vblnSSP Then
                'Want to use AWE from most recent sickness
                If dblLinkedAverageWeeklyEarnings > 0 Then
                    rdblAverageWeeklyEarnings = dblLinkedAverageWeeklyEarnings
                    blnFound = True
                End If
            End If
        End If


        If blnFound = False Then
            ' FindPreviousPayDate below replaces dtmDateSearch in place with the nearest pay
            ' date on or before rdtmPayDate. Every window below ends there, and rdtmPayDate
            ' itself is left unchanged.
            dtmDateSearch = rdtmPayDate
            lngPKEmployee = vlngPKEmployee

            cllPays = New clsPays
            cllPayFrequency = New clsLUPayFrequencys
            'Get all the pays for this employee: most recent first
            If gobjVELRERIX.TorteTecSelectPayForEmployee(lngPKEmployee, cllPays) = True Then
                'Try to find first most recent pay date BEFORE the end of the sick period matched to the sick start date
                If FindPreviousPayDate(rdtmPayDate:=dtmDateSearch, vlngPKEmployee:=lngPKEmployee) Then
                    'Found the first pay date before the sick period ended
                    'OK - need to look back 8 weeks since the sickness period was matched with this pay date
                    dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                    ' ReturnPayDateWithGrossPay returns CInt(True), which is -1, when it finds
                    ' a paid date beyond a run of zero-gross pays. Only then is the window
                    ' start moved back to that earlier paid date, which widens the span the
                    ' divisors below are worked from.
                    If ReturnPayDateWithGrossPay(vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                vlngPKEmployee:=lngPKEmployee, _
                                                rdtmNewStartPeriod:=dtmTempPayDate) = -1 Then
                        dtmFirstPossiblePayDate = dtmTempPayDate
                    End If

                    ' This snaps the window start to the nearest pay date on or before it.
                    ' Pays are then counted strictly after this date and up to dtmDateSearch,
                    ' so the start pay itself is left out.
                    If FindPreviousPayDate(rdtmPayDate:=dtmFirstPossiblePayDate, vlngPKEmployee:=lngPKEmployee) Then

                        'Build up NI and Earnings totals for the PayDates in the Pay Period associated with the Sickness Period
                        blnFound = True
                        lngPayFrequency = -1
                        ' This counts the whole weeks between the two pay dates, and Int drops
                        ' any part week. Worked example: 56 days gives 8, 60 days also gives
                        ' 8, and 70 days gives 10.
                        lngDivisor = DateDiff(DateInterval.Day, dtmFirstPossiblePayDate, dtmDateSearch)
                        lngDivisor = Int(lngDivisor / 7)
                        intMonthlyDivisor = CalculateMonthlyDivisor(dtmFirstPossiblePayDate, dtmDateSearch)
                        For Each objPay In cllPays.CollectionObj
                            With objPay
                                If objPay.PayDate > dtmFirstPossiblePayDate And _
                                        objPay.PayDate <= dtmDateSearch Then
                                    'Found pay record for this period just before the actual sickness period
                                    'DONT COUNT PENSION RECORDS!!!
                                    If .PayStatus <> modEnums.qgPayStatus.qgPayStatusPensionPaid Then
                                        dblNewEENi = 0
                                        cllPayNIs = New clsPayNIs
                                        ' Earnings are the sum of NIGrs over every PayNI row
                                        ' of the pay. A pay with no rows adds nothing but
                                        ' still sets the frequency.
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", objPay.PKPay, cllPayNIs) = True Then
                                            For Each objPayNI In cllPayNIs.CollectionObj
                                                dblNewEENi = dblNewEENi + objPayNI.NIGrs
                                            Next objPayNI
                                        End If

                                        'Save NI Grs total FOR THE WHOLE PERIOD
                                        dblNIEarningsTotal = dblNIEarningsTotal + dblNewEENi

                                        'NOTE no corresponding way of getting the Total Earnings directly

                                        'Set Pay Frequency (uses first pay record that is found within the pay period)
                                        If lngPayFrequency = -1 Then
                                            lngPayFrequency = .FKLUPayFrequency
                                        End If
                                        If lngPayFrequency <> .FKLUPayFrequency Then
                                            blnDivisorCalculated = True
                                        End If
                                    End If
                                End If
                            End With
                        Next objPay

                        'Find any Last Year Pays for the 56 day period
                        dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                        ' The last-year window is reset to exactly 56 days, so any earlier
                        ' start found above applies only to current-year pays and the divisors
                        ' already worked out. This call adds last-year gross pay onto
                        ' dblNIEarningsTotal and may fill lngPayFrequency. If it flags mixed
                        ' frequencies as irregular, no average is produced.
                        Call CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                        vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                        vdtmPaydayEndRP:=dtmDateSearch, _
                                                        rdblEarningsRP:=dblNIEarningsTotal, _
                                                        rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                        rlngPayFrequency:=lngPayFrequency, _
                                                        rintDivisorNewEE:=rlngDivisor)

                        'Use Pay Frequency to calculate Monthly Divisor and Weekly Average Pension and NI contributions
                        If blnFTEmployeeCalculated = False Then
                            gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, cllPayFrequency)
                            ' Only the first lookup row is read. A frequency name outside the
                            ' two lists leaves the average untouched.
                            Select Case cllPayFrequency.Item(1).PayFrequency
                                Case "Weekly", "2-weekly", "4-weekly"
                                    'lngDivisor is the difference in weeks between dtmFirstPossiblePayDate and dtmDateSearch
                                    If vblnSSP = False Then
                                        ' Subtracting half of the last kept decimal place
                                        ' before formatting stops a value sitting exactly on a
                                        ' half from rounding up. For example, 1.000005 comes
                                        ' out as 1.00000 rather than 1.00001. The SSP path
                                        ' keeps four places and subtracts 0.00005 instead.
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / lngDivisor - 0.000005), "0.00000")
                                    Else
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / lngDivisor - 0.00005), "0.0000")
                                    End If

                                    ' This replaces the divisor
                                    ' CalcLastYearPayAvgWeeklyEarning returned through
                                    ' rlngDivisor.
                                    rlngDivisor = lngDivisor

                                Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                                    If vblnSSP = False Then
                                        ' Monthly-type pays are turned into a weekly figure as
                                        ' total / months * 12 / 52, then cut to two places.
                                        ' Worked example: 6000 over 2 months gives 3000 * 12 /
                                        ' 52 = 692.3076..., less 0.000005, kept as 692.31.
                                        rdblAverageWeeklyEarnings = Format(CDbl(FormatString(CStr(dblNIEarningsTotal / intMonthlyDivisor * 12 / 52 - 0.000005), "0.00000")), "0.00")
                                    Else
                                        rdblAverageWeeklyEarnings = Format(CDbl(FormatString(CStr(dblNIEarningsTotal / intMonthlyDivisor * 12 / 52 - 0.00005), "0.0000")), "0.00")
                                    End If
                                    rlngDivisor = intMonthlyDivisor
                            End Select
                        Else
                            'Employee has been paid irregularly
                            blnFound = False
                        End If
                    Else
                        'No earlier pay record found so try to find a last year pay deduction for the relevant period
                        If vblnSSP = True Then
                            ' With no pay date on or before the window start, every
                            ' non-pension pay up to dtmDateSearch is summed, with no lower
                            ' bound.
                            For Each objPay In cllPays.CollectionObj
                                With objPay
                                    If objPay.PayDate <= dtmDateSearch And _
                                            objPay.PayStatus <> modEnums.qgPayStatus.qgPayStatusPensionPaid Then
                                        'Found pay record for this period just before the actual sickness period
                                        blnFound = True

                                        'Sum any net SMP
                                        dblNewEENi = 0
                                        cllPayNIs = New clsPayNIs
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", objPay.PKPay, cllPayNIs) = True Then
                                            For Each objPayNI In cllPayNIs.CollectionObj
                                                dblNewEENi = dblNewEENi + objPayNI.NIGrs
                                            Next objPayNI
                                        End If

                                        'Save NI Grs total FOR THE WHOLE PERIOD
                                        dblNIEarningsTotal = dblNIEarningsTotal + dblNewEENi

                                        'NOTE no corresponding way of getting the Total Earnings directly

                                        'Set Pay Frequency (uses first pay record that is found within the pay period)
                                        If lngPayFrequency = -1 Or lngPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone Then
                                            ' lngPayFrequency has not been set to -1 on this
                                            ' path, so it starts at zero.
                                            lngPayFrequency = .FKLUPayFrequency
                                        End If
                                        gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, cllPayFrequency)
                                        ' Each monthly-type pay adds one month to rlngDivisor,
                                        ' on top of the value the caller passed in.
                                        If cllPayFrequency.Item(1).PayFrequency = "Monthly" Or _
                                                cllPayFrequency.Item(1).PayFrequency = "Quarterly" Or _
                                                cllPayFrequency.Item(1).PayFrequency = "Annual" Or _
                                                cllPayFrequency.Item(1).PayFrequency = "Half-Yearly" Then
                                            'Adjust the monthly divisor
                                            rlngDivisor = rlngDivisor + 1
                                        End If
                                        If lngPayFrequency <> .FKLUPayFrequency Then
                                            blnDivisorCalculated = True
                                        End If
                                    End If
                                End With
                            Next objPay

                            'Find any Last Year Pays for the 56 day period
                            dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)
                            ' When the frequency name matches one of its cases, this call
                            ' reassigns rlngDivisor and replaces the count built in the loop
                            ' above.
                            Call CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                                vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                                vdtmPaydayEndRP:=dtmDateSearch, _
                                                                rdblEarningsRP:=dblNIEarningsTotal, _
                                                                rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                                rlngPayFrequency:=lngPayFrequency, _
                                                                rintDivisorNewEE:=rlngDivisor)

                            If blnFTEmployeeCalculated = False Then
                                Call CalculateAvgEarningsOverPeriod(vlngPayFrequency:=lngPayFrequency, _
                                                                rdblAverageWeeklyEarnings:=rdblAverageWeeklyEarnings, _
                                                                vintDivisorNewEE:=rlngDivisor, _
                                                                vdblEarningsRP:=dblNIEarningsTotal)
                            End If

                        End If
                    End If
                End If
            Else
                'No pay records for this employee
                BRASAVEL.clsEmployeeSMP.GetPayDayEndPRP(DateAdd("w", -7, dtmDateSearch), dtmDateSearch)
                'Find any Last Year Pays for the 56 day period
                dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)
                ' With no current-year pays, the result rests on last-year pays alone, and
                ' found is True only if one falls in the 56-day window. The average below is
                ' still worked out; a zero divisor is treated as one there.
                blnFound = CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                    vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                    vdtmPaydayEndRP:=dtmDateSearch, _
                                                    rdblEarningsRP:=dblNIEarningsTotal, _
                                                    rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                    rlngPayFrequency:=lngPayFrequency, _
                                                    rintDivisorNewEE:=rlngDivisor)

                'Calculate average earnings
                Call CalculateAvgEarningsOverPeriod(vlngPayFrequency:=lngPayFrequency, _
                                                        rdblAverageWeeklyEarnings:=rdblAverageWeeklyEarnings, _
                                                        vintDivisorNewEE:=rlngDivisor, _
                                                        vdblEarningsRP:=dblNIEarningsTotal)
            End If
        End If

        ' An average that shows as 0.00 counts as not found, whatever path produced it.
        If Format(rdblAverageWeeklyEarnings, "0.00") = 0 Then
            blnFound = False
        End If

        CalculateAverageWeeklyEarnings = blnFound

EXIT_PROCEDURE:
        Exit Function

PROC_ERROR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & "." & "CalculateAverageWeeklyEarnings"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Scans pays from the last index to the first, and the first pay on or before
    ''' vdtmPaydayStartRP decides. If that pay's gross is non-zero, the scan stops and 0 is
    ''' returned. If it is zero, the scan goes on to the next pay of any date with gross above
    ''' zero, puts its date in rdtmNewStartPeriod and returns -1. rdtmNewStartPeriod is left
    ''' alone when 0 is returned.
    ''' </summary>
    Public Function ReturnPayDateWithGrossPay(ByVal vdtmPaydayStartRP As Date, _
                                                ByVal vlngPKEmployee As Long, _
                                                ByRef rdtmNewStartPeriod As Date) As Integer
        '----------------------------------------
        'Purpose: Check if there is a pay date
        'BEFORE the start period matched to the
        'the sickness start period AND has
        'a blank gross pay. Keep on checking until
        'the gross pay is not blank
        '----------------------------------------
        Const strPROCEDURE_NAME As String = "ReturnPayDateWithGrossPay"
        On Error GoTo PROC_ERR

        Dim lngMatchCounter As Integer
        Dim lngPKEmployee As Integer
        Dim blnFoundEmptyPayDate As Boolean
        Dim blnFound As Boolean
        Dim cllPays As clsPays

        lngPKEmployee = vlngPKEmployee

        cllPays = New clsPays
        'Get all the pays for this employee: most recent first
        If gobjVELRERIX.TorteTecSelectPayForEmployee(lngPKEmployee, cllPays) = True Then
            For lngMatchCounter = cllPays.Count To 1 Step -1
                If blnFoundEmptyPayDate = False Then
                    If cllPays(lngMatchCounter).PayDate <= vdtmPaydayStartRP Then
                        If cllPays(lngMatchCounter).GrossPay = 0 Then
                            blnFoundEmptyPayDate = True
                        Else
                            'Found the first pay date before the sick period started that contains a gross pay
                            Exit For
                        End If
                    End If
                Else
                    'Keep checking for an empty gross pay until a populated one is found
                    If cllPays(lngMatchCounter).GrossPay > 0 Then
                        rdtmNewStartPeriod = cllPays(lngMatchCounter).PayDate
                        blnFound = True
                        Exit For
                    End If
                End If
            Next lngMatchCounter
        End If

        ' CInt(True) is -1 in Visual Basic, which is the value the caller tests for.
        ReturnPayDateWithGrossPay = CInt(blnFound)

PROC_EXIT:
        Exit Function
PROC_ERR:
        If (UCase(Err.Source) = "NORSAVEL") Then Err.Source = mstr_MODULE_NAME & "." & strPROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Public Function CalculateMonthlyDivisor(ByRef dtmStartDate As Date, _
                                            ByRef dtmEndDate As Date) As Integer
        'Variables
        Const PROCEDURE_NAME As String = "CalculateMonthlyDivisor"

        On Error GoTo PROC_ERR

        Dim lngMonth As Integer
        Dim intDivisor As Integer
        Dim intWeeks As Integer
        Dim blnIncrementDivisor As Boolean

        'The Monthly Divisor is used to EXTRAPOLATE the Average Weekly Earnings
        intWeeks = DateDiff(DateInterval.Day, dtmStartDate, dtmEndDate)

        ' Returns the number of months the pay span covers. Callers use it to divide
        ' monthly-type pays. A span under 73 days always gives 2. A longer span counts the
        ' whole calendar months strictly between the two dates, plus one for a start in the
        ' first half of its month and one for an end in the second half. The name intWeeks
        ' holds days here, and 73 is a day count.
        If intWeeks < 73 Then
            intDivisor = 2

        Else
            ' The end month counts as a full month when the end falls on day 16 or later, or
            ' on day 15 or later in February.
            intDivisor = 0
            'Adjust Monthly divisor based on where the 27th Normal EE Pay date is
            If ((DatePart(DateInterval.Day, dtmEndDate) >= 16) And (Month(dtmEndDate) <> 2)) Then
                intDivisor = intDivisor + 1
            End If
            If (DatePart(DateInterval.Day, dtmEndDate) >= 15) And Month(dtmEndDate) = 2 Then
                intDivisor = intDivisor + 1
            End If

            'Adjust Monthly Divisor based on where the 1st Normal EE Pay date is
            Select Case Month(dtmStartDate) - 1
                ' Month minus one gives 0 for January through 11 for December. The first list
                ' is therefore the 31-day months and the second the 30-day months. A start on
                ' or before the middle day counts the start month.
                Case 0, 2, 4, 6, 7, 9, 11
                    If DatePart(DateInterval.Day, dtmStartDate) <= 16 Then
                        intDivisor = intDivisor + 1
                    End If
                Case 3, 5, 8, 10
                    If DatePart(DateInterval.Day, dtmStartDate) <= 15 Then
                        intDivisor = intDivisor + 1
                    End If
                Case 1
                    ' February uses day 15 in years divisible by four and day 14 otherwise.
                    ' The century rule is not applied.
                    If Year(dtmStartDate) Mod 4 = 0 Then
                        If DatePart(DateInterval.Day, dtmStartDate) <= 15 Then
                            intDivisor = intDivisor + 1
                        End If
                    Else
                        If DatePart(DateInterval.Day, dtmStartDate) <= 14 Then
                            intDivisor = intDivisor + 1
                        End If
                    End If

            End Select

            ' Adjust Monthly divisor based on year pay starts and ends
            If (Month(dtmEndDate) - Month(dtmStartDate)) <= 0 Then
                ' When the end month is not after the start month, the span is taken to cross
                ' a year end, so twelve months are added. Worked example: start in month 11
                ' and end in month 2 gives 2 - 11 = -9, plus 12, plus (-9 - 1), which is 2
                ' months between them before the half-month adjustments.
                intDivisor = intDivisor + 12
            End If
            ' This adds the whole months strictly between start and end. Worked example in one
            ' year: start on day 10 of month 1 and end on day 20 of month 4 gives 1 for the
            ' start, 1 for the end and 4 - 1 - 1 = 2, so 4 in all.
            intDivisor = intDivisor + (Month(dtmEndDate) - Month(dtmStartDate) - 1)

        End If

        CalculateMonthlyDivisor = intDivisor

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Works out the same pay-history average as CalculateAverageWeeklyEarnings, for the
    ''' employee on vobjPay. It has no linked-sickness step, no zero-gross move of the window
    ''' start, no divisor output and no zero-result check. Monthly-type results keep five or
    ''' four places instead of being cut to two.
    ''' </summary>
    Public Function SharedPLCalculateAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double, _
                                                    ByRef rdtmPayDate As Date, _
                                                    ByVal vobjPay As clsPay, _
                                                    Optional ByVal vblnSSP As Boolean = False) As Boolean
        'Variables
        On Error GoTo PROC_ERROR

        Dim blnFoundPayDate As Boolean
        Dim blnFirstPayDate As Boolean
        Dim blnFound As Boolean
        Dim blnLinkedSSPNotDue As Boolean
        Dim blnPreviousEmployerPayLinked As Boolean
        Dim blnPreviousLastYearPayLinked As Boolean
        Dim blnFTEmployeeCalculated As Boolean
        Dim blnDivisorCalculated As Boolean
        Dim dtmFirstPossiblePayDate As Date
        Dim dtmEndIndefinitePeriod As Date
        Dim dtmPayDate As Date
        Dim intMonthlyDivisor As Integer
        Dim lngPayFrequency As qgPayFrequencyEnum
        Dim cllPayFrequency As clsLUPayFrequencys
        Dim cllPayNIs As clsPayNIs
        Dim objPayNI As clsPayNI
        Dim cllPays As clsPays
        Dim cllPaySicks As clsPaySicks
        Dim objPay As clsPay
        Dim objPaySick As clsPaySick
        Dim dblNewEENi As Double
        Dim dblNIEarningsTotal As Double
        Dim dblNumberOfWeeks As Double
        Dim dtmStartPIW As Date
        Dim dtmEndPIW As Date
        Dim dtmDateSearch As Date
        Dim strLinkedPayFrequency As String
        Dim strLinkedPayMessage As String = ""
        Dim blnSSPDaysChanged As Boolean
        Dim lngDivisor As Integer
        Dim lngPKEmployee As Integer
        Dim objPKEmployee As Object = vobjPay.FKEmployee

        ' blnFound is always False at the If below, so the whole block always runs.
        blnFound = False

        If blnFound = False Then
            dtmDateSearch = rdtmPayDate
            lngPKEmployee = objPKEmployee

            cllPays = New clsPays
            cllPayFrequency = New clsLUPayFrequencys
            'Get all the pays for this employee: most recent first
            If gobjVELRERIX.TorteTecSelectPayForEmployee(lngPKEmployee, cllPays) = True Then
                'Try to find first most recent pay date BEFORE the end of the sick period matched to the sick start date
                If FindPreviousPayDate(rdtmPayDate:=dtmDateSearch, vlngPKEmployee:=lngPKEmployee) Then
                    'Found the first pay date before the sick period ended
                    'OK - need to look back 8 weeks since the sickness period was matched with this pay date
                    dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                    ' When no pay date lies on or before the window start, nothing is worked
                    ' out on this path and False is returned.
                    If FindPreviousPayDate(rdtmPayDate:=dtmFirstPossiblePayDate, vlngPKEmployee:=lngPKEmployee) Then

                        'Build up NI and Earnings totals for the PayDates in the Pay Period associated with the Sickness Period
                        blnFound = True
                        lngPayFrequency = -1
                        lngDivisor = DateDiff(DateInterval.Day, dtmFirstPossiblePayDate, dtmDateSearch)
                        lngDivisor = Int(lngDivisor / 7)
                        intMonthlyDivisor = CalculateMonthlyDivisor(dtmFirstPossiblePayDate, dtmDateSearch)
                        For Each objPay In cllPays.CollectionObj
                            With objPay
                                If objPay.PayDate > dtmFirstPossiblePayDate And _
                                        objPay.PayDate <= dtmDateSearch Then
                                    'Found pay record for this period just before the actual sickness period
                                    'DONT COUNT PENSION RECORDS!!!
                                    If .PayStatus <> modEnums.qgPayStatus.qgPayStatusPensionPaid Then
                                        dblNewEENi = 0
                                        cllPayNIs = New clsPayNIs
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", objPay.PKPay, cllPayNIs) = True Then
                                            For Each objPayNI In cllPayNIs.CollectionObj
                                                dblNewEENi = dblNewEENi + objPayNI.NIGrs
                                            Next objPayNI
                                        End If

                                        'Save NI Grs total FOR THE WHOLE PERIOD
                                        dblNIEarningsTotal = dblNIEarningsTotal + dblNewEENi

                                        'NOTE no corresponding way of getting the Total Earnings directly

                                        'Set Pay Frequency (uses first pay record that is found within the pay period)
                                        If lngPayFrequency = -1 Then
                                            lngPayFrequency = .FKLUPayFrequency
                                        End If
                                        If lngPayFrequency <> .FKLUPayFrequency Then
                                            blnDivisorCalculated = True
                                        End If
                                    End If
                                End If
                            End With
                        Next objPay

                        'Find any Last Year Pays for the 56 day period
                        dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                        ' dblNumberOfWeeks is a Double passed to a ByRef Integer parameter, so
                        ' it comes back as a whole number.
                        Call CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                        vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                        vdtmPaydayEndRP:=dtmDateSearch, _
                                                        rdblEarningsRP:=dblNIEarningsTotal, _
                                                        rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                        rlngPayFrequency:=lngPayFrequency, _
                                                        rintDivisorNewEE:=dblNumberOfWeeks)

                        'Use Pay Frequency to calculate Monthly Divisor and Weekly Average Pension and NI contributions
                        If blnFTEmployeeCalculated = False Then
                            ' lngPayFrequency takes the lookup call's return value here. Only
                            ' the first row of cllPayFrequency is read after this.
                            lngPayFrequency = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, cllPayFrequency)
                            Select Case cllPayFrequency.Item(1).PayFrequency
                                Case "Weekly", "2-weekly", "4-weekly"
                                    'lngDivisor is the difference in weeks between dtmFirstPossiblePayDate and dtmDateSearch
                                    If vblnSSP = False Then
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / lngDivisor - 0.000005), "0.00000")
                                    Else
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / lngDivisor - 0.00005), "0.0000")
                                    End If


                                Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                                    If vblnSSP = False Then
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / intMonthlyDivisor * 12 / 52 - 0.000005), "0.00000")
                                    Else
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / intMonthlyDivisor * 12 / 52 - 0.00005), "0.0000")
                                    End If
                            End Select
                        Else
                            'Employee has been paid irregularly
                            blnFound = False
                        End If
                    End If
                End If
            Else
                'No pay records for this employee
                'Find any Last Year Pays for the 56 day period
                dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                ' Here found means at least one last-year pay fell in the window.
                blnFound = CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                    vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                    vdtmPaydayEndRP:=dtmDateSearch, _
                                                    rdblEarningsRP:=dblNIEarningsTotal, _
                                                    rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                    rlngPayFrequency:=lngPayFrequency, _
                                                    rintDivisorNewEE:=dblNumberOfWeeks)

                ' An average is worked out only when the pays are regular and the last-year
                ' call returned at least one week.
                If blnFTEmployeeCalculated = False And dblNumberOfWeeks > 0 Then
                    'Calculate average earnings
                    Call CalculateAvgEarningsOverPeriod(vlngPayFrequency:=lngPayFrequency, _
                                                            rdblAverageWeeklyEarnings:=rdblAverageWeeklyEarnings, _
                                                            vintDivisorNewEE:=dblNumberOfWeeks, _
                                                            vdblEarningsRP:=dblNIEarningsTotal)
                End If
            End If
        End If

        SharedPLCalculateAverageWeeklyEarnings = blnFound

EXIT_PROCEDURE:
        Exit Function

PROC_ERROR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & "." & "SharedPLCalculateAverageWeeklyEarnings"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Follows the same steps and limits as SharedPLCalculateAverageWeeklyEarnings, for the
    ''' employee on vobjPay.
    ''' </summary>
    Public Function ASPPCalculateAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double, _
                                                   ByRef rdtmPayDate As Date, _
                                                   ByVal vobjPay As clsPay, _
                                                   Optional ByVal vblnSSP As Boolean = False) As Boolean
        'Variables
        On Error GoTo PROC_ERROR

        Dim blnFoundPayDate As Boolean
        Dim blnFirstPayDate As Boolean
        Dim blnFound As Boolean
        Dim blnLinkedSSPNotDue As Boolean
        Dim blnPreviousEmployerPayLinked As Boolean
        Dim blnPreviousLastYearPayLinked As Boolean
        Dim blnFTEmployeeCalculated As Boolean
        Dim blnDivisorCalculated As Boolean
        Dim dtmFirstPossiblePayDate As Date
        Dim dtmEndIndefinitePeriod As Date
        Dim dtmPayDate As Date
        Dim intMonthlyDivisor As Integer
        Dim lngPayFrequency As qgPayFrequencyEnum
        Dim cllPayFrequency As clsLUPayFrequencys
        Dim cllPayNIs As clsPayNIs
        Dim objPayNI As clsPayNI
        Dim cllPays As clsPays
        Dim cllPaySicks As clsPaySicks
        Dim objPay As clsPay
        Dim objPaySick As clsPaySick
        Dim dblNewEENi As Double
        Dim dblNIEarningsTotal As Double
        Dim dblNumberOfWeeks As Double
        Dim dtmStartPIW As Date
        Dim dtmEndPIW As Date
        Dim dtmDateSearch As Date
        Dim strLinkedPayFrequency As String
        Dim strLinkedPayMessage As String = ""
        Dim blnSSPDaysChanged As Boolean
        Dim lngDivisor As Integer
        Dim lngPKEmployee As Integer
        Dim objPKEmployee As Object = vobjPay.FKEmployee

        blnFound = False

        If blnFound = False Then
            dtmDateSearch = rdtmPayDate
            lngPKEmployee = objPKEmployee

            cllPays = New clsPays
            cllPayFrequency = New clsLUPayFrequencys
            'Get all the pays for this employee: most recent first
            If gobjVELRERIX.TorteTecSelectPayForEmployee(lngPKEmployee, cllPays) = True Then
                'Try to find first most recent pay date BEFORE the end of the sick period matched to the sick start date
                If FindPreviousPayDate(rdtmPayDate:=dtmDateSearch, vlngPKEmployee:=lngPKEmployee) Then
                    'Found the first pay date before the sick period ended
                    'OK - need to look back 8 weeks since the sickness period was matched with this pay date
                    dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                    If FindPreviousPayDate(rdtmPayDate:=dtmFirstPossiblePayDate, vlngPKEmployee:=lngPKEmployee) Then
                        'Build up NI and Earnings totals for the PayDates in the Pay Period associated with the Sickness Period
                        blnFound = True
                        lngPayFrequency = -1
                        lngDivisor = DateDiff(DateInterval.Day, dtmFirstPossiblePayDate, dtmDateSearch)
                        lngDivisor = Int(lngDivisor / 7)
                        intMonthlyDivisor = CalculateMonthlyDivisor(dtmFirstPossiblePayDate, dtmDateSearch)
                        For Each objPay In cllPays.CollectionObj
                            With objPay
                                If objPay.PayDate > dtmFirstPossiblePayDate And _
                                        objPay.PayDate <= dtmDateSearch Then
                                    'Found pay record for this period just before the actual sickness period
                                    'DONT COUNT PENSION RECORDS!!!
                                    If .PayStatus <> modEnums.qgPayStatus.qgPayStatusPensionPaid Then
                                        dblNewEENi = 0
                                        cllPayNIs = New clsPayNIs
                                        If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", objPay.PKPay, cllPayNIs) = True Then
                                            For Each objPayNI In cllPayNIs.CollectionObj
                                                dblNewEENi = dblNewEENi + objPayNI.NIGrs
                                            Next objPayNI
                                        End If

                                        'Save NI Grs total FOR THE WHOLE PERIOD
                                        dblNIEarningsTotal = dblNIEarningsTotal + dblNewEENi

                                        'NOTE no corresponding way of getting the Total Earnings directly

                                        'Set Pay Frequency (uses first pay record that is found within the pay period)
                                        If lngPayFrequency = -1 Then
                                            lngPayFrequency = .FKLUPayFrequency
                                        End If
                                        If lngPayFrequency <> .FKLUPayFrequency Then
                                            blnDivisorCalculated = True
                                        End If
                                    End If
                                End If
                            End With
                        Next objPay

                        'Find any Last Year Pays for the 56 day period
                        dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                        Call CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                        vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                        vdtmPaydayEndRP:=dtmDateSearch, _
                                                        rdblEarningsRP:=dblNIEarningsTotal, _
                                                        rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                        rlngPayFrequency:=lngPayFrequency, _
                                                        rintDivisorNewEE:=dblNumberOfWeeks)

                        'Use Pay Frequency to calculate Monthly Divisor and Weekly Average Pension and NI contributions
                        If blnFTEmployeeCalculated = False Then
                            lngPayFrequency = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", lngPayFrequency, cllPayFrequency)
                            Select Case cllPayFrequency.Item(1).PayFrequency
                                Case "Weekly", "2-weekly", "4-weekly"
                                    'lngDivisor is the difference in weeks between dtmFirstPossiblePayDate and dtmDateSearch
                                    If vblnSSP = False Then
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / lngDivisor - 0.000005), "0.00000")
                                    Else
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / lngDivisor - 0.00005), "0.0000")
                                    End If

                                Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                                    If vblnSSP = False Then
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / intMonthlyDivisor * 12 / 52 - 0.000005), "0.00000")
                                    Else
                                        rdblAverageWeeklyEarnings = FormatString(CStr(dblNIEarningsTotal / intMonthlyDivisor * 12 / 52 - 0.00005), "0.0000")
                                    End If
                            End Select
                        Else
                            'Employee has been paid irregularly
                            blnFound = False
                        End If
                    End If
                End If
            Else
                'No pay records for this employee
                'Find any Last Year Pays for the 56 day period
                dtmFirstPossiblePayDate = DateAdd(DateInterval.Day, -56, dtmDateSearch)

                blnFound = CalcLastYearPayAvgWeeklyEarning(vlngPKEmployee:=lngPKEmployee, _
                                                    vdtmPaydayStartRP:=dtmFirstPossiblePayDate, _
                                                    vdtmPaydayEndRP:=dtmDateSearch, _
                                                    rdblEarningsRP:=dblNIEarningsTotal, _
                                                    rblnEmployeePaidIrregulaly:=blnFTEmployeeCalculated, _
                                                    rlngPayFrequency:=lngPayFrequency, _
                                                    rintDivisorNewEE:=dblNumberOfWeeks)

                If blnFTEmployeeCalculated = False And dblNumberOfWeeks > 0 Then
                    'Calculate average earnings
                    Call CalculateAvgEarningsOverPeriod(vlngPayFrequency:=lngPayFrequency, _
                                                    rdblAverageWeeklyEarnings:=rdblAverageWeeklyEarnings, _
                                                    vintDivisorNewEE:=dblNumberOfWeeks, _
                                                    vdblEarningsRP:=dblNIEarningsTotal)
                End If
            End If
        End If

        ASPPCalculateAverageWeeklyEarnings = blnFound

EXIT_PROCEDURE:
        Exit Function

PROC_ERROR:
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & "." & "ASPPCalculateAverageWeeklyEarnings"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    Public Sub TidyPIW(ByVal rcolPaySicks As clsPaySicks)
        '---------------------------------------------------------
        'Purpose: Renumbers Pay Sick IDs
        '---------------------------------------------------------
        Const PROCEDURE_NAME As String = "TidyPIW"

        On Error GoTo PROC_ERR

        Dim objTempPaySick As Object
        Dim lngCtr As Integer
        Dim cllPaySicks As clsPaySicks
        Dim lngResult As Integer

        cllPaySicks = New clsPaySicks
        lngResult = CInt(gobjVELRERIX.TorteTecSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllPaySicks))

        ' The loop bound is fixed when the loop starts, so the copies appended to cllPaySicks
        ' are not copied again.
        For lngCtr = 1 To cllPaySicks.Count
            objTempPaySick = cllPaySicks(lngCtr)
            cllPaySicks.Add("")
            With cllPaySicks
                .Item(.Count).EndPIW = objTempPaySick.EndPIW
                .Item(.Count).FKPay = objTempPaySick.FKPay
                .Item(.Count).PKPaySick = objTempPaySick.PKPaySick
                .Item(.Count).QualifyingDays = objTempPaySick.QualifyingDays
                .Item(.Count).SickEndDate = objTempPaySick.SickEndDate
                .Item(.Count).SickHours = objTempPaySick.SickHours
                .Item(.Count).SickStartDate = objTempPaySick.SickStartDate
                .Item(.Count).SSPDue = objTempPaySick.SSPDue
                .Item(.Count).SSPNotDue = objTempPaySick.SSPNotDue
                .Item(.Count).SSPNotDueReason = objTempPaySick.SSPNotDueReason
                .Item(.Count).StartPIW = objTempPaySick.StartPIW
                .Item(.Count).AverageWeeklyEarnings = objTempPaySick.AverageWeeklyEarnings
                .Item(.Count).TotalNumberOfWeeks = objTempPaySick.TotalNumberOfWeeks
            End With
        Next lngCtr

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Works out the period of incapacity for work for vobjPaySick and writes its start and end
    ''' to rdtmStartPIW and rdtmEndPIW. It may move vobjPaySick.StartPIW back to an earlier
    ''' linked record's StartPIW. Returns True only when a linked record in vcolPaySicks was
    ''' found. A last-year link sets rblnLastYearPay but not the result, and rblnLastYearPay is
    ''' never cleared here.
    ''' </summary>
    Public Function CalculatePIW(ByRef rdtmStartPIW As Date, _
                                    ByRef rdtmEndPIW As Date, _
                                    ByVal vobjPaySick As clsPaySick, _
                                    ByVal vcolPaySicks As clsPaySicks, _
                                    ByRef rblnLastYearPay As Boolean, _
                                    ByRef rdblNumberOfSickWeeks As Double, _
                                    ByRef rlngWaitingDays As Integer) As Boolean
        'Request sickness period
        'Analyses the sick dates prior to the first day's sick date

        On Error GoTo PROC_ERR

        Dim blnContinue As Boolean
        Dim dtmActualStartPay As Date
        Dim dtmCurrentSunday As Date
        Dim dtmCurrentSaturday As Date
        Dim dtmPriorSunday As Date
        Dim dtmSampleDate As Date
        Dim dtmWorkingStartPIW As Date
        Dim dtmWorkingEndPIW As Date
        Dim dtmStartPIW As Date
        Dim dtmEndPIW As Date

        Dim lngWeekCounter As Integer
        Dim lngSearchCounter As Integer
        Dim lngDaysSickness As Integer
        Dim lngWaitingDays As Integer
        Dim dblCurrentTotalNumberOfWeeks As Double
        Dim dblAverageWeeklyEarnings As Double
        Dim dblNumberOfWeeks As Double

        Dim objPaySick As clsPaySick
        Dim colPaySicksSearchPeriod As clsPaySicks


        'Main calculation

        With vobjPaySick
            'Get the Sunday on or before the start of the PIW
            dtmCurrentSunday = rdtmStartPIW

            ' This steps back at most six days, and a Sunday start stays as it is.
            Do Until Weekday(dtmCurrentSunday) = vbSunday
                dtmCurrentSunday = DateAdd(DateInterval.Day, -1, dtmCurrentSunday)
            Loop

            'Need to iterate through this period looking for any prior sickness for a maximum
            'OF 12 WEEKS before the end of the sickness earned entitlement (ignoring waiting days for 
            'the moment) and keep iterating through the 12-week period until there are
            'no more sickness periods found

            dtmWorkingStartPIW = rdtmStartPIW
            dtmWorkingEndPIW = rdtmEndPIW

            dtmStartPIW = dtmWorkingStartPIW
            dtmEndPIW = dtmWorkingEndPIW

            lngDaysSickness = .QualifyingDays

            'Iterates through the powers of 2 (64 down to 1) of the qualifying days
            blnContinue = True
            ' QualifyingDays is split into powers of two from 64 down to 1, and each set bit's
            ' exponent is tried as a day offset from the Sunday. Worked example: 5 qualifying
            ' days is 4 + 1, so offsets 2 and then 0 are tried. Day counts above 127 leave a
            ' remainder that is not used.
            For lngWeekCounter = 6 To 0 Step -1
                'If the total days sick is greater than 2 ^ n then get this number
                If lngDaysSickness >= (2 ^ lngWeekCounter) Then
                    lngDaysSickness = lngDaysSickness - (2 ^ lngWeekCounter)
                    ' The first tried offset day that falls on or before the working PIW start
                    ' ends the outer loop. FindSickWeeks widens dtmWorkingStartPIW and
                    ' dtmWorkingEndPIW in place, which matters more here than its return
                    ' value.
                    If DateAdd(DateInterval.Day, lngWeekCounter, dtmCurrentSunday) <= dtmWorkingStartPIW Then
                        blnContinue = False

                        'Search the 11 preceding weeks for any sick dates
                        If FindSickWeeks(rdtmStartSickness:=dtmWorkingStartPIW, _
                                            rdtmEndSickness:=dtmWorkingEndPIW, _
                                            vdtmSearchDate:=DateAdd(DateInterval.Day, lngWeekCounter, dtmCurrentSunday), _
                                            vcolPaySicks:=vcolPaySicks) = True Then

                        End If
                        'Now find any relevant Pay Sicks in the total collection of Pay Sicks
                        'that started within 8 weeks before the current sickness


                        For lngSearchCounter = 1 To vcolPaySicks.Count - 1
                            ' Only items 1 to Count - 1 are checked, so the last item in
                            ' vcolPaySicks is never the link. The first record whose StartPIW
                            ' is 1 to 56 days before the sick start wins.
                            With vcolPaySicks.Item(lngSearchCounter)

                                'Check if Pay Sick record is between the current and previous Sick Date records
                                If DateDiff(DateInterval.Day, .StartPIW, vobjPaySick.SickStartDate) < 57 And _
                                    DateDiff(DateInterval.Day, .StartPIW, vobjPaySick.SickStartDate) > 0 Then
                                    vobjPaySick.StartPIW = .StartPIW
                                    dtmStartPIW = .StartPIW
                                    dtmEndPIW = vobjPaySick.SickEndDate
                                    If vobjPaySick.SSPNotDue = True Then
                                        If vobjPaySick.SSPNotDueReason = "" Then
                                            vobjPaySick.SSPNotDueReason = ""
                                        End If
                                    End If
                                    'Carry the average weekly earnings forward for all periods in an earlier sickness PIW
                                    dblAverageWeeklyEarnings = .AverageWeeklyEarnings
                                    ' These values can be replaced by FindLastYearPayPIW
                                    ' below.
                                    dblNumberOfWeeks = .TotalNumberOfWeeks
                                    ' rlngWaitingDays becomes the TotalWaitingDays of the last
                                    ' record that ends before the sick start. When no record
                                    ' does, it stays unchanged.
                                    ReturnPreviousPeriodWaitingDays(vcolPaySicks:=vcolPaySicks, _
                                                                    rdtmStartSickness:=vobjPaySick.SickStartDate, _
                                                                    rlngWaitingDays:=rlngWaitingDays)
                                    CalculatePIW = True
                                    'Exit any iteration through paysick records
                                    Exit For
                                End If
                            End With
                        Next lngSearchCounter
                        'Exit Iteration of Y over Powers of 2 when a gap in sickness record is found
                        Exit For
                    End If
                End If
            Next lngWeekCounter

            ' blnContinue stays True only when no tried offset day fell on or before the
            ' working start. The search then starts from the Saturday before the Sunday.
            If blnContinue Then
                'Search the weeks before the current Sunday for any sicknesses

                If FindSickWeeks(rdtmStartSickness:=dtmWorkingStartPIW, _
                                rdtmEndSickness:=dtmWorkingEndPIW, _
                                vdtmSearchDate:=DateAdd(DateInterval.Day, -1, dtmCurrentSunday), _
                                vcolPaySicks:=vcolPaySicks) = True Then
                End If

            End If
        End With

        ' Check to see if employee has linked sickness in last year pay
        If FindLastYearPayPIW(vlngPKEmployee:=gobjGlobalData.CurrentEmployee.PKEmployee, _
                                    vdtmSickStartDate:=dtmWorkingStartPIW, _
                                    rdtmLinkedDate:=dtmActualStartPay, _
                                    rdblNumberOfSickWeeks:=dblNumberOfWeeks, _
                                    rlngWaitingDays:=lngWaitingDays, _
                                    rdblAverageWeeklyEarnings:=dblAverageWeeklyEarnings) = True Then
            ' A last-year link replaces the start with the last-year StartPIWDate and resets
            ' the end to the value passed in, overriding any link found above. It is searched
            ' from dtmWorkingStartPIW, which FindSickWeeks may have moved earlier.
            dtmStartPIW = dtmActualStartPay
            dtmEndPIW = rdtmEndPIW
            rblnLastYearPay = True
        End If

        rdtmStartPIW = dtmStartPIW
        rdtmEndPIW = dtmEndPIW

EXIT_FUNCTION:
        Exit Function
PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = mstr_MODULE_NAME & "." & "CalculatePIW"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sets rlngWaitingDays to the TotalWaitingDays of the last record, in collection order,
    ''' whose SickEndDate falls before rdtmStartSickness. With no such record, rlngWaitingDays
    ''' is left as passed in.
    ''' </summary>
    Public Function ReturnPreviousPeriodWaitingDays( _
            ByVal vcolPaySicks As clsPaySicks, _
            ByRef rdtmStartSickness As Date, _
            ByRef rlngWaitingDays As Long) As Boolean
        '---------------------------------------------
        'Purpose:
        'Finds out if any sickness periods end before the Start of PIW
        'If so, gets the previous linked
        'Paysick record's total waiting days
        '---------------------------------------------

        Dim objPaySick As clsPaySick
        Dim blnFound As Boolean

        On Error GoTo PROC_ERR

        For Each objPaySick In vcolPaySicks.CollectionObj
            If CDate2Julian(objPaySick.SickEndDate) < CDate2Julian(rdtmStartSickness) Then
                'Found a sickness period that ends prior to the start of the Linked PIW 
                'and current Pay Sick period
                rlngWaitingDays = objPaySick.TotalWaitingDays
            End If
        Next objPaySick


PROC_EXIT:
        Exit Function
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "ReturnPreviousPeriodWaitingDays"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Widens rdtmStartSickness and rdtmEndSickness to cover every pay sick whose sick period
    ''' contains vdtmSearchDate, and to that record's PIW bounds where they are set. The records
    ''' are the current employee's stored pay sicks followed by copies of vcolPaySicks. Returns
    ''' True if any record contained the date.
    ''' </summary>
    Public Function FindSickWeeks(ByRef rdtmStartSickness As Date, _
                                    ByRef rdtmEndSickness As Date, _
                                    ByVal vdtmSearchDate As Date, _
                                    ByVal vcolPaySicks As clsPaySicks) As Boolean

        'Variables
        Const PROCEDURE_NAME As String = "FindSickWeeks"

        On Error GoTo PROC_ERR

        Dim dtmSampleDate As Date
        Dim dtmCurrentSunday As Date
        Dim dtmEndDate As Date
        Dim blnChange As Boolean
        Dim lngCounter As Integer
        Dim objPaySick As clsPaySick
        Dim lngQualifDays As Integer
        Dim cllPaySicks As New clsPaySicks
        Dim lngResult As Integer

        ' This read result is replaced by False below; only the filled collection is used.
        FindSickWeeks = gobjVELRERIX.TorteTecSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllPaySicks)

        'Copy all the variables to cllPaySicks
        For lngCounter = 1 To vcolPaySicks.Count - 1
            ' The last item of vcolPaySicks is not copied.
            With vcolPaySicks.Item(lngCounter)
                cllPaySicks.Add("")
                With cllPaySicks
                    .Item(.Count).EndPIW = vcolPaySicks.Item(lngCounter).EndPIW
                    .Item(.Count).FKPay = vcolPaySicks.Item(lngCounter).FKPay
                    .Item(.Count).PKPaySick = vcolPaySicks.Item(lngCounter).PKPaySick
                    .Item(.Count).QualifyingDays = vcolPaySicks.Item(lngCounter).QualifyingDays
                    .Item(.Count).SickEndDate = vcolPaySicks.Item(lngCounter).SickEndDate
                    .Item(.Count).SickHours = vcolPaySicks.Item(lngCounter).SickHours
                    .Item(.Count).SickStartDate = vcolPaySicks.Item(lngCounter).SickStartDate
                    .Item(.Count).SSPDue = vcolPaySicks.Item(lngCounter).SSPDue
                    .Item(.Count).SSPNotDue = vcolPaySicks.Item(lngCounter).SSPNotDue
                    .Item(.Count).SSPNotDueReason = vcolPaySicks.Item(lngCounter).SSPNotDueReason
                    .Item(.Count).StartPIW = vcolPaySicks.Item(lngCounter).StartPIW
                    .Item(.Count).WaitingDays = vcolPaySicks.Item(lngCounter).WaitingDays
                    .Item(.Count).TotalWaitingDays = vcolPaySicks.Item(lngCounter).TotalWaitingDays
                End With
            End With
        Next lngCounter

        FindSickWeeks = False

        For Each objPaySick In cllPaySicks.CollectionObj
            With objPaySick
                'Search up the previous 11 weeks of sickness for any sick days prior to each objPaySick.SickStartDate
                dtmSampleDate = vdtmSearchDate
                dtmCurrentSunday = objPaySick.SickStartDate

                Do Until Weekday(dtmCurrentSunday) = vbSunday
                    dtmCurrentSunday = DateAdd(DateInterval.Day, -1, dtmCurrentSunday)
                Loop

                dtmEndDate = DateAdd(DateInterval.Day, 6, dtmCurrentSunday)
                lngQualifDays = .QualifyingDays

                ' The sample date starts afresh from vdtmSearchDate for each record. When it
                ' lies in the record's Sunday-to-Saturday week, it is set to the latest day of
                ' that week on or before it, which drops any time of day.
                For lngCounter = 6 To 0 Step -1
                    If dtmSampleDate >= dtmCurrentSunday And _
                            dtmSampleDate <= dtmEndDate And _
                            dtmSampleDate >= DateAdd(DateInterval.Day, lngCounter, dtmCurrentSunday) Then
                        dtmSampleDate = DateAdd(DateInterval.Day, lngCounter, dtmCurrentSunday)
                        Exit For
                    End If
                Next lngCounter

                If dtmSampleDate <= .SickEndDate And _
                        dtmSampleDate >= .SickStartDate Then
                    If .SickStartDate < rdtmStartSickness Then
                        'Found sickness period in the 12 week span before Pay Sick's SickStartDate
                        rdtmStartSickness = .SickStartDate
                    End If

                    If .SickEndDate > rdtmEndSickness Then
                        'Found sickness period in the 12 week span before Pay Sick's SickStartDate
                        rdtmEndSickness = .SickEndDate
                    End If

                    'Extend the start of the sickness back to the PIW start if it has been set
                    If .StartPIW = #1/1/1800# Then
                        ' #1/1/1800# marks a PIW bound as not set. An unset StartPIW puts the
                        ' start at this record's SickStartDate, even if an earlier record had
                        ' moved it further back. An unset EndPIW can likewise pull the end in.
                        rdtmStartSickness = .SickStartDate
                    ElseIf .StartPIW < rdtmStartSickness Then
                        rdtmStartSickness = .StartPIW
                    End If

                    'Set the end of the sickness to the PIW end if it has been set
                    If .EndPIW = #1/1/1800# Then
                        rdtmEndSickness = .SickEndDate
                    ElseIf .EndPIW > rdtmEndSickness Then
                        rdtmEndSickness = .EndPIW
                    End If

                    FindSickWeeks = True

                End If

            End With

        Next objPaySick

        ' This clears the working copy only.
        cllPaySicks.Clear()

PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Links vobjPaySick to the last pay sick stored for the current employee, then to the
    ''' employee's brought-forward PIW, then to last-year pays. On a link it returns True and
    ''' sets rdtmLinkedDate to the linked PIW start. rlngWaitingDays is added to on some paths
    ''' and replaced on others. vobjPaySick.StartPIW must already be set.
    ''' </summary>
    Public Function FindLinkedPIW(ByVal vobjPaySick As clsPaySick, _
                                    ByVal vcolPaySicks As clsPaySicks, _
                                    Optional ByRef rblnLinkedSSPNotDue As Boolean = False, _
                                    Optional ByRef rdtmLinkedDate As Date = #1/1/1800#, _
                                    Optional ByRef rdblNumberOfSickWeeks As Double = 0, _
                                    Optional ByRef rstrReason As String = "", _
                                    Optional ByRef rlngWaitingDays As Integer = 0, _
                                                    Optional ByVal vblnFirstRecord As Boolean = False, Optional ByRef rdblAverageWeeklyEarnings As Double = 0, Optional ByRef rblnLastYearPay As Boolean = False) As Boolean
        '------------------------------------------------------------
        'Purpose: To return the details of the previous paysick
        'linked to the current pay sick
        '------------------------------------------------------------
        'Modified 10.02.09 - Include check of <Is Old Law> flag
        '------------------------------------------------------------

        Const PROCEDURE_NAME As String = "FindLinkedPIW"

        Dim lngCounter As Integer
        Dim objPaySick As clsPaySick
        Dim dblWeeks As Double
        Dim dblAverageWeeklyEarnings As Double
        Dim lngTempWaitingDays As Integer

        On Error GoTo PROC_ERR

        Dim blnFound As Boolean
        Dim lngPKEmployee As Integer
        Dim lngResult As Integer
        Dim cllPaySicks As New clsPaySicks
        Dim dtmResultDate As Date
        Dim cllEmployees As clsEmployees
        Dim objEmployee As clsEmployee
        Dim lngNumberOfDays As Integer



        lngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        lngResult = CInt(gobjVELRERIX.TorteTecSelectPaySickForEmployee(lngPKEmployee, cllPaySicks))

        FindLinkedPIW = False

        rblnLinkedSSPNotDue = False

        dblWeeks = 0
        blnFound = False

        ' This is an inclusive day count. Worked example: sick from day 10 to day 12 gives 12
        ' - 10 + 1 = 3.
        lngNumberOfDays = vobjPaySick.SickEndDate.ToOADate - vobjPaySick.SickStartDate.ToOADate + 1

        If cllPaySicks.Count > 0 And vblnFirstRecord = False Then

            ' Only the last stored pay sick is tested for a link.
            objPaySick = cllPaySicks.Item(cllPaySicks.Count)

            With objPaySick

                ' dtmResultDate keeps EndPIW as loaded, before the extension below, so the
                ' old-law check tests the earlier period's own end. The link test below turns
                ' day counts into dates, which keeps their order for whole days. It therefore
                ' allows a gap of at most 57 days from the previous EndPIW to the current
                ' StartPIW. A negative gap also passes, so only the first clause rules out an
                ' overlap.
                dtmResultDate = .EndPIW

                'LINKED PIW IF
                'End of linked (previous) Pay Sick record
                'is before the start of current Pay Sick period
                'AND if the current Pay Sick record is within 8 weeks of the end of the previous
                'pay sicks end of PIW

                If (.EndPIW < vobjPaySick.SickStartDate) And _
                        (Date.FromOADate(vobjPaySick.StartPIW.ToOADate - .EndPIW.ToOADate) <= Date.FromOADate(57)) Then

                    'Three Days Test reqd to establish whether we're dealing with a sickness which
                    'involves one pay sick which is linked here and an adjacent identical payment
                    'occurring with a pay pay sick which is a continuation of the same period of sickness
                    '(believe this identical payment occurs on the second pay date when the first paysick
                    'period has not counted all three waiting days)

                    'At the moment, the law has changed and therefore concatenation of two Pay Sick Periods
                    'must be Period First, Total Waiting Days and Qualifying Days brought forward
                    'rather than just the Total Number of Weeks needing to be brought forward as in original Stargate
                    If (Date.FromOADate(.EndPIW.ToOADate - .StartPIW.ToOADate) >= Date.FromOADate(3)) Or .TotalWaitingDays >= 3 Then

                        ' This point is reached when the earlier PIW ends at least three days
                        ' after it starts, or has already served three waiting days. For a
                        ' current sickness longer than three days, or one starting the day
                        ' after the earlier PIW ends, the loaded record's EndPIW is moved to
                        ' the current sick end.
                        If lngNumberOfDays > 3 Or .EndPIW = vobjPaySick.SickStartDate.AddDays(-1) Then
                            'Employee has one pay sick over 3 days long or after 4 sick pay sicks have been rolled
                            'Carry the original start date back for all periods in an earlier sickness PIW
                            rdtmLinkedDate = .StartPIW
                            .EndPIW = vobjPaySick.SickEndDate
                        End If


                        'found a case of a linked PIW that is not within the Three Days Test
                        'SO there is a linked PIW
                        rdtmLinkedDate = .StartPIW
                        dblAverageWeeklyEarnings = .AverageWeeklyEarnings

                        ' The first 26 characters are exactly "Employee is only sick for ". A
                        ' not-due reason of that kind therefore does not carry into the link,
                        ' and the record's total waiting days are used instead.
                        If .SSPNotDue = True And Left(.SSPNotDueReason, 26) <> "Employee is only sick for " Then
                            rblnLinkedSSPNotDue = True
                            rstrReason = .SSPNotDueReason
                            ' This adds to what the caller passed in rather than replacing it.
                            rlngWaitingDays = rlngWaitingDays + .WaitingDays
                        Else
                            ' Here the total replaces any value passed in.
                            rlngWaitingDays = .TotalWaitingDays
                            rblnLinkedSSPNotDue = False
                            rstrReason = ""
                        End If
                        'Don't reset rlngWaitingDays because may need to include waiting days
                        'from a break in employment (i.e. add all of the linked paysick periods rules
                        'waiting days to the total before starting to add current pay sick periods
                        'waiting days on.
                        dblWeeks = .TotalNumberOfWeeks
                        blnFound = True

                    ' A previous PIW that fails the three-day test still links when it ends
                    ' the day before the current sickness. Its waiting days are then added.
                    ElseIf .EndPIW = Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - 1) Then

                        'Carry the original start date back for all periods in an earlier sickness PIW
                        rdtmLinkedDate = .StartPIW
                        dblAverageWeeklyEarnings = .AverageWeeklyEarnings

                        If .SSPNotDue = True And Left(.SSPNotDueReason, 26) <> "Employee is only sick for " Then
                            rblnLinkedSSPNotDue = True
                            rstrReason = .SSPNotDueReason
                            rlngWaitingDays = rlngWaitingDays + .WaitingDays
                        Else
                            rlngWaitingDays = rlngWaitingDays + .WaitingDays
                            rblnLinkedSSPNotDue = False
                        End If
                        'Don't reset rlngWaitingDays because may need to include waiting days
                        'from a break in employment (i.e. add all of the linked paysick periods rules
                        'waiting days to the total before starting to add current pay sick periods
                        'waiting days on.
                        dblWeeks = .TotalNumberOfWeeks
                        blnFound = True

                    Else
                        cllEmployees = New clsEmployees
                        gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, cllEmployees)

                        objEmployee = cllEmployees.Item(1)

                        'Now link into the employees PIW
                        'If the gap between the employee PIW end date and the Pay Sicks PIW is no more than 8 weeks
                        'then link the current Pay Sick record to the Last Pay Status on this employee PIW
                        With objEmployee
                            ' LastPayStatus is read as an OLE Automation day number and
                            ' becomes the linked date. A brought-forward link always counts
                            ' three waiting days.
                            If Date.FromOADate(objPaySick.StartPIW.ToOADate - .LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
                                blnFound = True
                                rdtmLinkedDate = Date.FromOADate(.LastPayStatus)
                                dblWeeks = .NoWeeksSSP
                                rlngWaitingDays = 3
                            End If
                        End With
                    End If

                    ' This applies only when the current sickness starts on or after the fixed
                    ' cut-over date and the earlier period ended before it. A retirement
                    ' reason from the earlier period is then cleared, along with its weeks and
                    ' waiting days.
                    If CDate2Julian(CDate(FormatString(CStr(vobjPaySick.SickStartDate), "dd/MM/yyyy"))) >= CDate2Julian(CDate(FormatString("01/10/2006", "dd/MM/yyyy"))) And _
                    CDate2Julian(CDate(FormatString(CStr(dtmResultDate), "dd/MM/yyyy"))) < CDate2Julian(CDate(FormatString("01/10/2006", "dd/MM/yyyy"))) Then

                        If InStr(.SSPNotDueReason, "Cannot take Sick Leave after retirement") > 0 Then
                            'Disregard old law reason for not being entitled when calculating
                            'new law absences
                            .TotalNumberOfWeeks = 0
                            .SSPNotDueReason = ""
                            .SSPNotDue = False
                            rlngWaitingDays = 0
                            dblWeeks = 0
                            rblnLinkedSSPNotDue = False
                        End If
                    End If

                End If

            End With

            ' Only the exact default #1/1/1800# counts as "no link yet". A caller that passes
            ' any other starting date skips this last-year search when nothing else linked.
            ' When the search runs, blnFound takes its result.
            If rdtmLinkedDate = CDate("01/01/1800") Then
                blnFound = FindLastYearPayPIW(vlngPKEmployee:=gobjGlobalData.CurrentEmployee.PKEmployee, _
                                        vdtmSickStartDate:=vobjPaySick.SickStartDate, _
                                        rdtmLinkedDate:=rdtmLinkedDate, _
                                        rdblNumberOfSickWeeks:=dblWeeks, _
                                        rlngWaitingDays:=rlngWaitingDays, _
                                        rdblAverageWeeklyEarnings:=dblAverageWeeklyEarnings)
            End If

            ' Once any weeks are carried forward, the full three waiting days count as served.
            If dblWeeks > 0 Then
                rlngWaitingDays = 3
            End If

        Else
            ' With no stored pay sicks, or on a first record, last-year pays are tried first.
            ' The brought-forward PIW is tried only if they give no link.
            blnFound = FindLastYearPayPIW(vlngPKEmployee:=gobjGlobalData.CurrentEmployee.PKEmployee, _
                                        vdtmSickStartDate:=vobjPaySick.SickStartDate, _
                                        rdtmLinkedDate:=rdtmLinkedDate, _
                                        rdblNumberOfSickWeeks:=dblWeeks, _
                                        rlngWaitingDays:=rlngWaitingDays, _
                                        rdblAverageWeeklyEarnings:=dblAverageWeeklyEarnings)
            If blnFound = True Then
                rblnLastYearPay = blnFound
                If dblAverageWeeklyEarnings = 0 Then
                    'Dont delete this code as there may have been linked sickness that has been added to the
                    'value of numberofsickweeks in previous year

                End If
            Else
                cllEmployees = New clsEmployees
                gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, cllEmployees)
                objEmployee = cllEmployees.Item(1)
                With objEmployee
                    'Find out if the last PIW is within 8 weeks
                    If .LastPIWDate <> DateNotDefined() Then
                        'Now link into the employees PIW
                        'If the gap between the employee PIW end date and the Pay Sick start is no more than 8 weeks
                        'then link the current Pay Sick record to the Last Pay Status on this employee PIW

                        If Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - .LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
                            ' Here the gap is measured from the sick start, not from StartPIW,
                            ' and only when LastPIWDate is defined.
                            blnFound = True
                            rdtmLinkedDate = Date.FromOADate(.LastPayStatus)
                            dblWeeks = .NoWeeksSSP
                            rlngWaitingDays = 3
                            blnFound = True
                        End If
                    End If
                End With
                If dblAverageWeeklyEarnings = 0 Then
                    'Dont delete this code as there may have been linked sickness that has been added to the
                    'value of numberofsickweeks in previous year

                End If
                rblnLastYearPay = blnFound
            End If
        End If

        ' Weeks are added to the caller's value, while earnings replace it; earnings are 0
        ' when nothing linked.
        rdblNumberOfSickWeeks = rdblNumberOfSickWeeks + dblWeeks
        rdblAverageWeeklyEarnings = dblAverageWeeklyEarnings

        FindLinkedPIW = blnFound


PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Works like FindLinkedPIW but tests every pay sick and keeps the last match. The stored
    ''' pay sicks come first, followed by copies of all of vcolPaySicks. It needs more than one
    ''' record; otherwise only the employee's brought-forward PIW is tried. No last-year pays
    ''' are consulted.
    ''' </summary>
    Public Function GetAvWklyEarnFromLinkedPIW(ByVal vobjPaySick As clsPaySick, _
                                     ByVal vcolPaySicks As clsPaySicks, _
                                     Optional ByRef rblnLinkedSSPNotDue As Boolean = False, _
                                     Optional ByRef rdtmLinkedDate As Date = #1/1/1800#, _
                                     Optional ByRef rdblNumberOfSickWeeks As Double = 0, _
                                     Optional ByRef rstrReason As String = "", _
                                     Optional ByRef rlngWaitingDays As Integer = 0, _
                                                     Optional ByVal vblnFirstRecord As Boolean = False, Optional ByRef rdblAverageWeeklyEarnings As Double = 0) As Boolean
        '------------------------------------------------------------
        'Purpose: Returns the average weekly earnings of the most recent Linked PIW
        'before the Pay Sick being dealt with
        '------------------------------------------------------------
        Const PROCEDURE_NAME As String = "GetAvWklyEarnFromLinkedPIW"


        On Error GoTo PROC_ERR

        Dim lngCounter As Integer
        Dim cllPaySicks As clsPaySicks
        Dim cllEmployees As clsEmployees
        Dim objEmployee As clsEmployee
        Dim objPaySick As New clsPaySick
        Dim dblWeeks As Double
        Dim dblAverageWeeklyEarnings As Double
        Dim dtmLastYearPayStartDate As Date
        Dim lngNumberOfDays As Integer
        Dim dtmSearchEndDate As Date

        Dim blnFound As Boolean

        Dim lngPKEmployee As Integer
        Dim lngResult As Integer

        cllPaySicks = New clsPaySicks

        lngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        lngResult = CInt(gobjVELRERIX.TorteTecSelectPaySickForEmployee(lngPKEmployee, cllPaySicks))
        'Copy all the variables to cllPaySicks
        For lngCounter = 1 To vcolPaySicks.Count
            With vcolPaySicks.Item(lngCounter)
                cllPaySicks.Add("")
                With cllPaySicks
                    .Item(.Count).EndPIW = vcolPaySicks.Item(lngCounter).EndPIW
                    .Item(.Count).FKPay = vcolPaySicks.Item(lngCounter).FKPay
                    .Item(.Count).PKPaySick = vcolPaySicks.Item(lngCounter).PKPaySick
                    .Item(.Count).QualifyingDays = vcolPaySicks.Item(lngCounter).QualifyingDays
                    .Item(.Count).SickEndDate = vcolPaySicks.Item(lngCounter).SickEndDate
                    .Item(.Count).SickHours = vcolPaySicks.Item(lngCounter).SickHours
                    .Item(.Count).SickStartDate = vcolPaySicks.Item(lngCounter).SickStartDate
                    .Item(.Count).SSPDue = vcolPaySicks.Item(lngCounter).SSPDue
                    .Item(.Count).SSPNotDue = vcolPaySicks.Item(lngCounter).SSPNotDue
                    .Item(.Count).SSPNotDueReason = vcolPaySicks.Item(lngCounter).SSPNotDueReason
                    .Item(.Count).StartPIW = vcolPaySicks.Item(lngCounter).StartPIW
                    .Item(.Count).AverageWeeklyEarnings = vcolPaySicks.Item(lngCounter).AverageWeeklyEarnings
                    .Item(.Count).TotalNumberOfWeeks = vcolPaySicks.Item(lngCounter).TotalNumberOfWeeks
                    .Item(.Count).WaitingDays = vcolPaySicks.Item(lngCounter).WaitingDays
                End With
            End With
        Next lngCounter

        GetAvWklyEarnFromLinkedPIW = False

        rblnLinkedSSPNotDue = False

        dblWeeks = 0
        blnFound = False

        If cllPaySicks.Count > 1 And vblnFirstRecord = False Then
            'Go through the Pay Sicks looking for ones with an EndPIW date before the current
            'Pay Sick record's Sick Start Date
            For Each objPaySick In cllPaySicks.CollectionObj
                With objPaySick
                    'LINKED PIW IF
                    '1. End of linked (previous) Pay Sick record is before the start of current Pay Sick period
                    '2. The difference between the linked Pay Sick record's EndPIW and the Start PIW date of
                    'the Pay Sick being currently dealt with must be no more than 57 days (8 weeks).
                    '3. The linked Pay Sick record's StartPIW and EndPIW must be
                    'at least 3 days apart.
                    If .EndPIW < vobjPaySick.SickStartDate And _
                            Date.FromOADate(vobjPaySick.StartPIW.ToOADate - .EndPIW.ToOADate) <= Date.FromOADate(57) Then
                        ' This three-day test has no waiting-day alternative and no
                        ' adjacent-day case. A short earlier PIW falls back to the
                        ' brought-forward PIW instead.
                        If Date.FromOADate(.EndPIW.ToOADate - .StartPIW.ToOADate) >= Date.FromOADate(3) Then
                            rdtmLinkedDate = .StartPIW
                            dblAverageWeeklyEarnings = .AverageWeeklyEarnings
                            If .SSPNotDue = True Then
                                rblnLinkedSSPNotDue = True
                                rstrReason = .SSPNotDueReason
                                rlngWaitingDays = rlngWaitingDays + .WaitingDays
                            Else
                                rlngWaitingDays = rlngWaitingDays + .WaitingDays
                                rblnLinkedSSPNotDue = False
                            End If
                            ' Later matches overwrite the weeks and earnings, but
                            ' rlngWaitingDays keeps adding across matches.
                            dblWeeks = .TotalNumberOfWeeks
                            blnFound = True
                        Else
                            cllEmployees = New clsEmployees
                            gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, cllEmployees)

                            objEmployee = cllEmployees.Item(1)
                            'Now link into the employees PIW
                            'If the gap between the employee PIW end date and the Pay Sicks PIW is no more than 8 weeks
                            'then link the current Pay Sick record to the Last Pay Status on this employee PIW
                            With objEmployee
                                If Date.FromOADate(objPaySick.StartPIW.ToOADate - .LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
                                    blnFound = True
                                    rdtmLinkedDate = Date.FromOADate(.LastPayStatus)
                                    dblWeeks = .NoWeeksSSP
                                    rlngWaitingDays = 3
                                End If
                            End With
                        End If
                    End If
                End With
            Next objPaySick
        Else
            'Now link into the employees PIW
            'If the gap between the employee PIW end date and the Pay Sick start is no more than 8 weeks
            'then link the current Pay Sick record to the Last Pay Status on this employee PIW

            cllEmployees = New clsEmployees
            gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, cllEmployees)
            objEmployee = cllEmployees.Item(1)
            With objEmployee
                If Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - .LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
                    blnFound = True
                    rdtmLinkedDate = Date.FromOADate(.LastPayStatus)
                    dblWeeks = .NoWeeksSSP
                    rlngWaitingDays = 3
                End If
            End With
            If dblAverageWeeklyEarnings = 0 Then
            End If
        End If

        rdblNumberOfSickWeeks = rdblNumberOfSickWeeks + dblWeeks
        rdblAverageWeeklyEarnings = dblAverageWeeklyEarnings

        GetAvWklyEarnFromLinkedPIW = blnFound


PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Returns how many of the three waiting days are still to serve: 3 less the linked waiting
    ''' days less vlngWaitingDaysInput, never below 0. Worked example: 1 linked and 1 input
    ''' gives 1, and 2 linked and 2 input gives 0. With blnLocalOnly the answer is always 3 and
    ''' the input is ignored.
    ''' </summary>
    Public Function CalculateWaitingDays(ByVal vobjPaySick As clsPaySick, _
                                    ByVal vcolPaySicks As clsPaySicks, _
                                    ByVal vlngWaitingDaysInput As Integer, _
                                    Optional ByVal blnLocalOnly As Boolean = False, _
                                    Optional ByVal vblnFirstRecord As Boolean = False) As Integer

        Dim intThreeMinusWDLinked As Integer
        Dim intThreeDays As Integer
        Dim intWDLinked As Integer
        Dim intWD As Integer
        Dim dtmStartPIW As Date
        Dim dblNumberOfSickWeeks As Double
        Dim strSSPNotDueReason As String
        Dim blnSSPNotDue As Boolean
        Dim dtmLinkedDate As Date
        Dim dblAverageWeeklyEarnings As Double
        Dim blnLastYearPay As Boolean
        Dim blnFoundLinked As Boolean
        Dim blnLocked As Boolean

        'If enough waiting days exist already on the linked Pay Instance record
        'then the linked paysick record's TotalWaitingDays field is set to 3
        'OTHERWISE, the linked paysick records Waiting Days field is added to the 
        'current paysick's WaitingDays field.

        'Variable to hold the total number of waiting days necessary for the new Pay Instance
        intThreeDays = 3

        'When local only, just get days as there is no linked sickness
        'BECAUSE THERE IS NO RECORD TO LINK TO
        If blnLocalOnly = False Then

            'Find out if there is any linked sickness
            If FindLinkedPIW(vobjPaySick:=vobjPaySick, _
                                vcolPaySicks:=vcolPaySicks, _
                                rlngWaitingDays:=intWDLinked, _
                                vblnFirstRecord:=vblnFirstRecord) = True Then
                intWD = intWDLinked
            Else
                intWD = 0
            End If

            ' intWDLinked starts at 0 because FindLinkedPIW may add to the value passed in.
            intThreeMinusWDLinked = intThreeDays - intWD - vlngWaitingDaysInput
        Else
            intThreeMinusWDLinked = intThreeDays
        End If

        If blnLocalOnly = False Then
            If blnFoundLinked = True Then
            End If
        End If

        vlngWaitingDaysInput = vlngWaitingDaysInput + intWD

        If intThreeMinusWDLinked < 0 Then
            intThreeMinusWDLinked = 0
        End If

        CalculateWaitingDays = intThreeMinusWDLinked

    End Function

    ''' <summary>
    ''' Returns a day count, not a week count. It sums SickEndDate minus SickStartDate over the
    ''' current employee's SSP-due pay sicks. The end day is not counted, so a one-day sickness
    ''' adds 0 and one from day 10 to day 12 adds 2. Returns 0 when the read fails.
    ''' </summary>
    Public Function CountSickWeeks() As Integer
        'Counts the number of sick days considering
        'all paysick periods in entire collection of paysicks
        'for the employee where SSP is due


        Const PROCEDURE_NAME As String = "CountSickWeeks"

        Dim cllPaySicks As clsPaySicks
        Dim lngPKEmployee As Integer
        Dim objPaySick As clsPaySick
        Dim lngResult As Integer
        Dim lngNumberOfSickWeeks As Integer



        On Error GoTo PROC_ERR

        cllPaySicks = New clsPaySicks

        lngPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee

        If gobjVELRERIX.TorteTecSelectPaySickForEmployee(lngPKEmployee, cllPaySicks) = True Then

            For Each objPaySick In cllPaySicks.CollectionObj
                With objPaySick
                    If .SSPNotDue = False Then
                        lngNumberOfSickWeeks = lngNumberOfSickWeeks + DateDiff(DateInterval.Day, _
                                                .SickStartDate, .SickEndDate)
                    End If
                End With
            Next objPaySick

        End If

        CountSickWeeks = lngNumberOfSickWeeks

PROC_EXIT:

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Returns True when vdtmSickStartDate lies in the maternity window starting at the latest
    ''' leave start found over the employee's SMP records. The window is 162 days long when the
    ''' latest expected date is before the fixed cut-over date, and 273 days (39 weeks)
    ''' otherwise. It includes its first day and excludes the day it ends on.
    ''' </summary>
    Public Function WithinSMP26Weeks(ByVal vlngPKEmployee As Integer, _
                                            ByVal vdtmSickStartDate As Date) As Boolean
        '-----------------------------------------------------------
        'Purpose: Checks if the start date passed in falls within
        'the maternity leave period
        '-----------------------------------------------------------
        Const PROCEDURE_NAME As String = "WithinSMP26Weeks"

        On Error GoTo PROC_ERR

        Dim blnSMP As Boolean
        Dim cllEmployeeSMPs As New clsEmployeeSMPs
        Dim dtmBiggestSMPHiatus As Date
        Dim dtmBiggestSMPStart As Date
        Dim dtmBiggestPRIstart As Date
        Dim dtmBiggestExpectedDate As Date
        Dim dtmActualSMPStart As Date
        Dim objEmployeeSMP As clsEmployeeSMP

        blnSMP = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSMP", "Employee", vlngPKEmployee, cllEmployeeSMPs)

        For Each objEmployeeSMP In cllEmployeeSMPs.CollectionObj
            With objEmployeeSMP
                ' Records without an expected date are skipped entirely.
                If .ExpectedDate <> DateNotDefined() Then
                    dtmBiggestSMPStart = .ExpectedDate
                    Do Until Weekday(dtmBiggestSMPStart) = vbSunday
                        dtmBiggestSMPStart = DateAdd(DateInterval.Day, -1, dtmBiggestSMPStart)
                    Loop
                    ' With no PRIstart, leave starts on the Sunday on or after the notified
                    ' start. This applies when only a notified start is known, or when the
                    ' actual date is not before it.
                    If .PRIstart = DateNotDefined() Then
                        'Set hiatus start date to the Sunday on or after the notified leave start date
                        If (.ActualDate = DateNotDefined() And .NotifiedLeaveStart <> DateNotDefined()) Or _
                                    (.ActualDate >= .NotifiedLeaveStart) Then
                            dtmActualSMPStart = .NotifiedLeaveStart
                            Do Until Weekday(dtmActualSMPStart) = vbSunday
                                dtmActualSMPStart = DateAdd(DateInterval.Day, 1, dtmActualSMPStart)
                            Loop
                        End If
                    End If
                    ' An actual date before the notified start, or with no notified start,
                    ' moves the leave start to the day after the actual date. These checks run
                    ' whatever PRIstart holds.
                    If .ActualDate < .NotifiedLeaveStart And _
                            .ActualDate <> DateNotDefined() Then
                        dtmActualSMPStart = DateAdd(DateInterval.Day, +1, .ActualDate)
                    End If
                    If .ActualDate <> DateNotDefined() And _
                                .NotifiedLeaveStart = DateNotDefined() Then
                        dtmActualSMPStart = DateAdd(DateInterval.Day, 1, .ActualDate)
                    End If

                    ' dtmActualSMPStart is not reset between records, so a record that sets
                    ' nothing keeps the previous record's start.
                    If dtmActualSMPStart > dtmBiggestSMPHiatus Then
                        dtmBiggestSMPHiatus = dtmActualSMPStart
                    End If
                    ' The latest expected date over all records decides which window length
                    ' applies.
                    If .ExpectedDate > dtmBiggestExpectedDate Then
                        dtmBiggestExpectedDate = .ExpectedDate
                    End If
                End If
            End With
        Next objEmployeeSMP

        WithinSMP26Weeks = False

        'NOTE Not checking if an employee is just coming back from SMP in this function
        If dtmBiggestSMPHiatus <> #1/1/1800# Then
            'Cannot take a sickness absence during the period of mat leave
            If dtmBiggestExpectedDate < CDate("01/04/2007") Then
                'Theoretically, the client could take maternity leave starting on the first day
                'of their 16th week to the Sunday of the next week (the end of the 26th qualifying week
                'Therefore, do not allow the client to claim sickness mat leave starting before
                'the end of the maximum mat leave period
                If vdtmSickStartDate < DateAdd(DateInterval.Day, 162, dtmBiggestSMPHiatus) And _
                                vdtmSickStartDate >= dtmBiggestSMPHiatus Then
                    WithinSMP26Weeks = True
                End If
            Else
                'Apply new SMP rules for Pay Instances affected on or after 01/04/07
                'Entitlement lasts for 39 weeks (273 days)
                If vdtmSickStartDate < DateAdd(DateInterval.Day, 273, dtmBiggestSMPHiatus) And _
                                vdtmSickStartDate >= dtmBiggestSMPHiatus Then
                    WithinSMP26Weeks = True
                End If
            End If

        End If


PROC_EXIT:

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Finds the Sunday on or before the latest expected date over the employee's SMP records
    ''' and takes 28 days off it. The result goes in rdtmLatestDate, with that record's key in
    ''' rlngPKEmployeeSMP. Worked example: an expected date on a Wednesday gives the Sunday
    ''' three days before, then 28 days earlier.
    ''' </summary>
    Public Function LatestEWCDate(ByVal vlngPKEmployee As Integer, _
                                    ByRef rdtmLatestDate As Date, _
                                    Optional ByRef rlngPKEmployeeSMP As Integer = 0) As Boolean
        '-----------------------------------------------------------
        'Purpose: Finds the latest expected week of childbirth date
        '-----------------------------------------------------------

        Const PROCEDURE_NAME As String = "LatestEWCDate"

        On Error GoTo PROC_ERR

        Dim blnFound As Boolean
        Dim cllEmployeeSMPs As New clsEmployeeSMPs
        Dim dtmEndLeave As Date
        Dim objEmployeeSMP As clsEmployeeSMP

        blnFound = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSMP", "Employee", vlngPKEmployee, cllEmployeeSMPs)

        'Sort
        For Each objEmployeeSMP In cllEmployeeSMPs.CollectionObj
            With objEmployeeSMP
                If .ExpectedDate <> DateNotDefined Then
                    dtmEndLeave = .ExpectedDate
                    Do Until Weekday(dtmEndLeave) = vbSunday
                        dtmEndLeave = DateAdd(DateInterval.Day, -1, dtmEndLeave)
                    Loop
                    ' A candidate must be later than the date the caller passes in, so the
                    ' caller should pass a date earlier than any expected date.
                    If dtmEndLeave > rdtmLatestDate Then
                        rlngPKEmployeeSMP = .PKEmployeeSMP
                        rdtmLatestDate = dtmEndLeave
                        blnFound = True
                    End If
                End If
            End With
        Next objEmployeeSMP

        ' blnFound starts from the read result. A successful read with no later record
        ' therefore still takes 28 days off the caller's date.
        If blnFound Then
            rdtmLatestDate = DateAdd(DateInterval.Day, -28, rdtmLatestDate)
        End If

PROC_EXIT:

        LatestEWCDate = blnFound

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Returns True only when no pay sick can be read for vlngPKEmployee and the current
    ''' employee's record has a defined LastPIWDate.
    ''' </summary>
    Public Function UseBroughtForwardSSPDate(ByVal vlngPKEmployee As Integer) As Boolean
        '-----------------------------------------------------------
        'Purpose: Picks up the date from the employee's PIW record
        ' on the Employee table if sickness has NEVER been processed for
        'this employee before.
        '-----------------------------------------------------------
        Const PROCEDURE_NAME As String = "UseBroughtForwardSSPDate"

        On Error GoTo PROC_ERR

        Dim cllPaySicks As New clsPaySicks
        Dim cllEmployees As clsEmployees
        Dim objEmployee As clsEmployee


        'IF sickness has not been processed before, then take the PIW details directly from
        'the Employee table

        'Pick up the LastPIWDate for the employee from the Employee table

        If gobjVELRERIX.TorteTecSelectPaySickForEmployee(vlngPKEmployee, cllPaySicks) = False Then
            cllEmployees = New clsEmployees

            ' The employee record comes from gobjGlobalData.CurrentEmployee, not from
            ' vlngPKEmployee.
            gobjVELRERIX.TorteTecSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, cllEmployees)
            objEmployee = cllEmployees.Item(1)

            With objEmployee
                If .LastPIWDate <> DateNotDefined Then
                    UseBroughtForwardSSPDate = True
                End If
            End With
        End If

EXITP:


EXITF:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Links a sickness to a last-year pay whose EndPIWDate is at most 57 days before
    ''' vdtmSickStartDate. Every row is checked, and later matches overwrite earlier ones. It
    ''' reads the current employee's rows, not those of vlngPKEmployee. The output parameters
    ''' are left as passed in when nothing links.
    ''' </summary>
    Public Function FindLastYearPayPIW(ByVal vlngPKEmployee As Integer, _
                                        ByVal vdtmSickStartDate As Date, _
                                        ByRef rdtmLinkedDate As Date, _
                                        ByRef rdblNumberOfSickWeeks As Double, _
                                        ByRef rlngWaitingDays As Integer, _
                                        ByRef rdblAverageWeeklyEarnings As Double) As Boolean
        '-----------------------------------------------------------------------------
        'Purpose: Finds out if a Last Year Pay has a Pay Sick period that ends
        'within 8 weeks of the passed in Pay Sick period's
        'current StartDate being processed (SickStartDate).
        '---------------------------------------------------------------------
        Const PROCEDURE_NAME = "FindLastYearPayPIW"

        On Error GoTo PROC_ERR

        Dim blnLastYearPay As Boolean = False
        Dim cllLastYearPays As clsLastYearPays
        Dim objLastYearPay As clsLastYearPay
        Dim blnFound As Boolean
        Dim dtmLinkedDate As Date

        cllLastYearPays = New clsLastYearPays

        'Check to see if last year pay instance sick end period is within 8 weeks of current
        'processed sick start

        If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllLastYearPays) Then
            For Each objLastYearPay In cllLastYearPays.CollectionObj
                With objLastYearPay
                    ' This is the same gap test as in FindLinkedPIW: a negative gap, where
                    ' EndPIWDate is after the sick start, also passes.
                    If Date.FromOADate(vdtmSickStartDate.ToOADate - .EndPIWDate.ToOADate) <= Date.FromOADate(57) Then

                        'found a case of a linked PIW
                        If .SSPNotDue = False Then
                            ' An SSP-due row links with the full three waiting days.
                            rdtmLinkedDate = .StartPIWDate
                            rdblNumberOfSickWeeks = .TotalNumberOfWeeks
                            rlngWaitingDays = 3
                            rdblAverageWeeklyEarnings = .AverageWeeklyEarnings
                            blnLastYearPay = True
                        Else
                            dtmLinkedDate = objLastYearPay.EndPIWDate
                            ' A not-due row links only when it ended the day before the sick
                            ' start and its reason starts with "Employee is only sick for ".
                            If dtmLinkedDate.ToOADate = vdtmSickStartDate.ToOADate - 1 Then
                                'Previous pay year to current pay year only applies if the previous year
                                'pay's end PIW date is SICK START DATE -1
                                If Left(.SSPNotDueReason, 26) = "Employee is only sick for " Then
                                    rdtmLinkedDate = .StartPIWDate
                                    rdblNumberOfSickWeeks = .TotalNumberOfWeeks
                                    rdblAverageWeeklyEarnings = .AverageWeeklyEarnings
                                    blnLastYearPay = True
                                    ' Character 27 is the first one after the 26-character
                                    ' prefix. A digit 1, 2 or 3 there becomes the waiting
                                    ' days; any other character leaves rlngWaitingDays as
                                    ' passed in. Worked example: a "2" right after the prefix
                                    ' gives 2.
                                    If Mid(.SSPNotDueReason, 27, 1) = "1" Then
                                        rlngWaitingDays = 1
                                    End If
                                    If Mid(.SSPNotDueReason, 27, 1) = "2" Then
                                        rlngWaitingDays = 2
                                    End If
                                    If Mid(.SSPNotDueReason, 27, 1) = "3" Then
                                        rlngWaitingDays = 3
                                    End If

                                End If
                            End If
                        End If
                    End If
                    'Note that if the linked leave day(s) start in one pay year or end, the waiting days should be the full value of the
                    'waiting days for the portion of the leave in the following period
                End With
            Next objLastYearPay
        End If

PROC_EXIT:
        FindLastYearPayPIW = blnLastYearPay
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Adds the gross pay of the current employee's last-year pays dated after
    ''' vdtmPaydayStartRP and on or before vdtmPaydayEndRP onto rdblEarningsRP, keeping the
    ''' caller's running total. For weekly-type pays rintDivisorNewEE becomes the weeks in the
    ''' span; for monthly-type pays it becomes the count of pays in the window. rlngPayFrequency
    ''' is filled when it comes in as -1 or 0. Returns True only when at least one pay lies in
    ''' the window.
    ''' </summary>
    Public Function CalcLastYearPayAvgWeeklyEarning(ByVal vlngPKEmployee As Integer, _
            ByVal vdtmPaydayStartRP As Date, _
            ByVal vdtmPaydayEndRP As Date, _
            ByRef rdblEarningsRP As Double, _
            ByRef rblnEmployeePaidIrregulaly As Boolean, _
            ByRef rlngPayFrequency As Integer, _
            ByRef rintDivisorNewEE As Integer) As Boolean
        '----------------------------------------------------
        'Purpose: Calculates the total earnings and the divisor
        'from the last year pays in the reference period
        '----------------------------------------------------
        Const PROCEDURE_NAME As String = "CalcLastYearPayAvgWeeklyEarning"

        Dim intNewEEDivisor As Integer
        Dim blnFirstPayDate As Boolean
        Dim blnFound As Boolean
        Dim blnGoodTimesToReturn As Boolean
        Dim lngCtr As Integer
        Dim cllPayFrequency As New clsLUPayFrequencys
        Dim cllLastYearPays As clsLastYearPays
        Dim objLastYearPay As clsLastYearPay

        On Error GoTo PROC_ERR

        blnFound = False

        rblnEmployeePaidIrregulaly = False

        'Search any Last Year Pay records for periods matching the PayPeriod Start and End dates
        'for the old Pay Instance just finished.
        'Note: Because in most sickness cases, the last year pays will be weekly/two-weekly.
        'this should the be the pay frequency of the most recent Pay Instance (not associated with any sickness)
        'This will be because Last Year Pays come in en masse most recent first 

        'Collect all of the last year pay records between the start and end date
        'and count them to give the divisor

        'If no pay frequency then get the employee one if not found
        cllLastYearPays = New clsLastYearPays
        If gobjVELRERIX.TorteTecSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllLastYearPays) = True Then

            For lngCtr = cllLastYearPays.Count() To 1 Step -1
                With cllLastYearPays.Item(lngCtr)
                    If .PayDate > vdtmPaydayStartRP And _
                            .PayDate <= vdtmPaydayEndRP Then
                        If rlngPayFrequency = -1 Or rlngPayFrequency = 0 Then
                            rlngPayFrequency = .FKLUPayFrequency
                        End If
                        ' A pay whose frequency differs from the one already chosen marks the
                        ' employee as paid irregularly. This includes a frequency the caller
                        ' passed in.
                        If rlngPayFrequency <> .FKLUPayFrequency Then
                            rblnEmployeePaidIrregulaly = True
                        End If
                        intNewEEDivisor = intNewEEDivisor + 1
                        rdblEarningsRP = rdblEarningsRP + .GrossPay
                        blnFound = True
                    Else
                        ' A zero-gross pay before the window arms a search. The next
                        ' out-of-window pay with gross above zero then moves the start to its
                        ' date and stops the scan. The moved start changes only the weekly
                        ' divisor.
                        If .PayDate < vdtmPaydayStartRP And _
                                .GrossPay = 0 Then
                            'Found a gap date preceding the sicknesses set of dates that have no earnings
                            blnGoodTimesToReturn = True
                        Else
                            If blnGoodTimesToReturn Then
                                If .GrossPay > 0 Then
                                    vdtmPaydayStartRP = .PayDate
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                End With
            Next lngCtr
            If rlngPayFrequency = -1 Or rlngPayFrequency = 0 Then
                ' With no frequency from the window, the item at the highest index supplies
                ' it. Failing that, the employee's own frequency is used.
                rlngPayFrequency = cllLastYearPays.Item(cllLastYearPays.Count).FKLUPayFrequency
            End If
        End If

        If rlngPayFrequency = -1 Or rlngPayFrequency = 0 Then
            rlngPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
        End If

        'Use Pay Frequency to calculate the divisor
        gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", rlngPayFrequency, cllPayFrequency)
        Select Case cllPayFrequency.Item(1).PayFrequency
            Case "Weekly", "2-weekly", "4-weekly"
                ' Days divided by 7 is cut down to whole weeks by Int, as in the callers.
                ' Worked example: 56 days gives 8, and 60 days also gives 8.
                rintDivisorNewEE = Int(DateDiff(DateInterval.Day, vdtmPaydayStartRP, vdtmPaydayEndRP) / 7)
            Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                ' A frequency name outside both lists leaves rintDivisorNewEE as passed in.
                rintDivisorNewEE = intNewEEDivisor
        End Select


        CalcLastYearPayAvgWeeklyEarning = blnFound

PROC_EXIT:

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Turns a period's earnings into a weekly average kept to four places. Weekly-type pays
    ''' use earnings / divisor, and monthly-type pays use earnings / months * 12 / 52. Worked
    ''' example: 1000 over 2 months gives 500 * 12 / 52 = 115.3846..., less 0.00005, kept as
    ''' 115.3846.
    ''' </summary>
    Public Function CalculateAvgEarningsOverPeriod(ByVal vlngPayFrequency As Integer, _
                                                    ByRef rdblAverageWeeklyEarnings As Double, _
                                                    ByVal vintDivisorNewEE As Integer, _
                                                    ByVal vdblEarningsRP As Double) As Boolean
        '----------------------------------------------------------------
        'Purpose: Sets an Average Weekly Pay value
        '----------------------------------------------------------------

        Const PROCEDURE_NAME As String = "CalculateAvgEarningsOverPeriod"

        On Error GoTo PROC_ERR

        Dim cllPayFrequency As New clsLUPayFrequencys

        If vlngPayFrequency <= 0 Then vlngPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
        ' A frequency of 0 or less falls back to the employee's. A zero divisor is treated as
        ' one, so the total itself becomes the weekly figure.
        If vintDivisorNewEE = 0 Then vintDivisorNewEE = 1


        'Use Pay Frequency to calculate Monthly Divisor and Weekly Average Pension and NI contributions
        vlngPayFrequency = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngPayFrequency, cllPayFrequency)
        ' vlngPayFrequency takes the lookup's return value. Only the first row of
        ' cllPayFrequency is read after this, and a name outside both lists leaves the average
        ' as passed in.
        Select Case cllPayFrequency.Item(1).PayFrequency
            Case "Weekly", "2-weekly", "4-weekly"
                ' The weekly branch subtracts 0.000005 while keeping four places. The monthly
                ' branch subtracts 0.00005, which is half of the fourth place.
                rdblAverageWeeklyEarnings = FormatString(vdblEarningsRP / vintDivisorNewEE - 0.000005, "0.0000")
            Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
                'Pen and NI Based on Monthly divisor
                'Pension AND NI kept at the Monthly level (no need to calc in weeks/days).
                'The contribution rates used in the payroll are deemed to be monthly
                rdblAverageWeeklyEarnings = FormatString(vdblEarningsRP / vintDivisorNewEE * 12 / 52 - 0.00005, "0.0000")
        End Select

PROC_EXIT:


        Exit Function
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sets vobjPaySick's PIW to its own sick dates. It then moves the start back to the
    ''' StartPIW of any stored pay sick whose EndPIW is before the sick start and at most 57
    ''' days earlier; the last such record in collection order wins. When the read fails, the
    ''' PIW dates are left as they were.
    ''' </summary>
    Public Function SetPIWForPaySick(ByVal vobjPaySick As clsPaySick) As Boolean
        '-----------------------------------------------------------------------
        'Purpose: Sets the Period of Incapacity for Work for the current PaySick period
        '-----------------------------------------------------------------------
        On Error GoTo PROC_ERR

        Dim objPaySick As clsPaySick
        Dim cllPaySicks As clsPaySicks
        Dim lngCounter As Integer
        Dim dtmTempStart As Date
        Dim dtmTempEnd As Date

        cllPaySicks = New clsPaySicks

        If gobjVELRERIX.TorteTecSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllPaySicks) = True Then
            vobjPaySick.StartPIW = vobjPaySick.SickStartDate
            vobjPaySick.EndPIW = vobjPaySick.SickEndDate

            For Each objPaySick In cllPaySicks.CollectionObj
                With objPaySick
                    'Pay sick record is within 8 weeks of current record
                    If (.EndPIW < vobjPaySick.SickStartDate) And _
                            (Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - .EndPIW.ToOADate) <= Date.FromOADate(57)) Then
                        ' The gap is measured from the current sick start, not from its PIW
                        ' start.
                        vobjPaySick.StartPIW = .StartPIW
                        vobjPaySick.EndPIW = vobjPaySick.SickEndDate
                    End If
                End With
            Next objPaySick
        End If

        SetPIWForPaySick = True

PROC_FINALIZE:

        Exit Function
PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "SetPIWForPaySick"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Returns brought-forward plus this-period keeping-in-touch days from the last record for
    ''' the absence type "ASPP", "SAP" or "SMP". Any other type, or an empty collection, gives
    ''' 0. The Double total is rounded to a whole number for the Long result, so 2.5 gives 2.
    ''' </summary>
    Public Function KITDaysTaken(ByVal vstrAbsenceType As String) As Long

        Dim cllPayASPPs As clsPayASPPs
        Dim cllSAPs As clsPaySAPs
        Dim cllSMPs As clsPaySMPs
        Dim dblKITThisPeriod As Double
        Dim dblBFKITDays As Double
        Dim dblRunningTotalKIT As Double = 0
        Dim lngCounter As Long
        Dim vlngKITDays As Long

        On Error GoTo PROC_ERR

        Select Case vstrAbsenceType
            Case "ASPP"
                cllPayASPPs = New clsPayASPPs
                If gobjVELRERIX.TorteTecSelectPayASPPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllPayASPPs) = True Then
                    lngCounter = cllPayASPPs.Count

                    If lngCounter > 0 Then

                        dblKITThisPeriod = cllPayASPPs(lngCounter).KITDaysTakenThisPeriod
                        dblBFKITDays = cllPayASPPs(lngCounter).BFKITDaysTaken
                        dblRunningTotalKIT = dblBFKITDays + dblKITThisPeriod

                    End If
                End If

            Case "SAP"
                cllSAPs = New clsPaySAPs
                If gobjVELRERIX.TorteTecSelectPaySAPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllSAPs) = True Then
                    lngCounter = cllSAPs.Count

                    If lngCounter > 0 Then

                        dblKITThisPeriod = cllSAPs(lngCounter).KITDays
                        dblBFKITDays = cllSAPs(lngCounter).BFKITDays
                        dblRunningTotalKIT = dblBFKITDays + dblKITThisPeriod

                    End If

                End If

            Case "SMP"
                cllSMPs = New clsPaySMPs
                If gobjVELRERIX.TorteTecSelectPaySMPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllSMPs) = True Then
                    lngCounter = cllSMPs.Count

                    If lngCounter > 0 Then

                        dblKITThisPeriod = cllSMPs(lngCounter).KITDays
                        dblBFKITDays = cllSMPs(lngCounter).BFKITDays
                        dblRunningTotalKIT = dblBFKITDays + dblKITThisPeriod

                    End If

                End If

        End Select

        KITDaysTaken = dblRunningTotalKIT
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "KITDaysTaken"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Returns the same kind of total from the last shared parental leave record. The result
    ''' does not depend on vstrAbsenceType.
    ''' </summary>
    Public Function SplitDaysTaken(ByVal vstrAbsenceType As String) As Long

        Dim cllShPPs As clsPaySharedPLs
        Dim dblSplitThisPeriod As Double
        Dim dblBFSplitDays As Double
        Dim dblRunningTotalSplit As Double = 0
        Dim lngCounter As Long

        On Error GoTo PROC_ERR
        cllShPPs = New clsPaySharedPLs
        If gobjVELRERIX.TorteTecSelectPayshPPforEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, cllShPPs) = True Then
            lngCounter = cllShPPs.Count

            If lngCounter > 0 Then

                dblSplitThisPeriod = cllShPPs(lngCounter).SplitDaysTakenThisPeriod
                dblBFSplitDays = cllShPPs(lngCounter).BFSplitDaysTaken
                dblRunningTotalSplit = dblBFSplitDays + dblSplitThisPeriod

            End If
        End If

        SplitDaysTaken = dblRunningTotalSplit
PROC_EXIT:
        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = mstr_MODULE_NAME & "." & "SplitDaysTaken"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

End Module
