Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.Globalization

Partial Module modGeneric

    Private Const PRINTER_ENUM_REMOTE As Integer = 16

    ''' <summary>
    ''' Returns whole years between the date of birth and the comparison date; rintDays receives the
    ''' days since the last birthday.
    ''' </summary>
    Public Function Age(ByVal vdtmDOB As Date, Optional ByVal vdtmComparisonDate As Date = #1/1/1800#, Optional ByRef rintDays As Integer = Nothing) As Integer
        '
        'Purpose:-  This Function calculates the Age
        '           given the Date Of Birth
        '
        'Variables:- 'v' implies a variable is passed to this Function
        '                                         'r' implies reference

        Dim intAge As Integer
        Dim dtmDOBInComparisonYear As Date
        Dim intDOBDay As Integer
        Dim intDOBMonth As Integer
        Dim intDOBYear As Integer
        Dim strDate() As String
        Dim intComparisonYear As Integer
        Dim intComparisonMonth As Integer
        Dim intComparisonDay As Integer
        Dim strComparisonDate() As String

        Dim myCulture As CultureInfo
        Dim df As System.Globalization.DateTimeFormatInfo
        Dim vbstrSeparator As String

        ' The culture's date separator joins the day, month and year strings built below, which
        ' are then read back as dates.
        myCulture = CultureInfo.CreateSpecificCulture("")
        df = myCulture.DateTimeFormat
        vbstrSeparator = df.DateSeparator

        ' 1 January 1800 marks "no date given", so passing that exact date also compares against
        ' today.
        If vdtmComparisonDate = #1/1/1800# Then
            vdtmComparisonDate = Today
        End If

        'Find Age
        intAge = VB.DateDiff(VB.DateInterval.Year, vdtmDOB, vdtmComparisonDate)
        ' DateDiff by year counts only the year boundaries crossed, so one is taken off while this
        ' year's birthday is still ahead. Born 10/05/2000 and compared on 01/03/2020: 20
        ' boundaries, birthday not reached, age 19. DateSerial rolls 29 February into 1 March in a
        ' non-leap year.
        If vdtmComparisonDate < VB.DateSerial(VB.Year(vdtmComparisonDate), VB.Month(vdtmDOB), vdtmDOB.Day) Then
            intAge = intAge - 1

            strComparisonDate = New String() {vdtmDOB.Day.ToString, vbstrSeparator, vdtmDOB.Month.ToString, vbstrSeparator, vdtmComparisonDate.Year.ToString}

            ' IsDate rejects 29 February in a non-leap year, which is why the fallback below moves
            ' that birthday to 1 March.
            If IsDate(String.Concat(strComparisonDate)) Then
                'If comparison date is a recognised Date
                'i.e. not 29th February in non leap year then...
                dtmDOBInComparisonYear = String.Concat(strComparisonDate)
            Else
                If Not IsLeapYear(vdtmComparisonDate.Year) And IsLeapYear(vdtmDOB.Year) Then
                    'If comparison year falls on a
                    'Non leap year and DOB falls on a leap year then...
                    If vdtmDOB.Day = 29 And vdtmDOB.Month = 2 Then
                        'If DOB is 29th Feb then move DOB to 1st March
                        strComparisonDate = New String() {"01", vbstrSeparator, (vdtmDOB.Month + 1).ToString, vbstrSeparator, vdtmComparisonDate.Year.ToString}
                        dtmDOBInComparisonYear = String.Concat(strComparisonDate)
                    Else
                        strComparisonDate = New String() {vdtmDOB.Day.ToString, vbstrSeparator, vdtmDOB.Month.ToString, vbstrSeparator, vdtmComparisonDate.Year.ToString}
                        dtmDOBInComparisonYear = String.Concat(strComparisonDate)
                    End If
                End If
            End If

            'FINDING NUMBER OF DAYS AGE
            rintDays = VB.DateDiff(VB.DateInterval.Day, dtmDOBInComparisonYear, vdtmComparisonDate)
            ' The birthday built here falls after the comparison date, so the difference is
            ' negative and 365 is added. Birthday 10/05/2020 compared on 01/03/2020: -70 + 365 =
            ' 295.
            If rintDays < 0 Then
                rintDays = rintDays + 365
            End If
        Else
            ' The birthday has already been reached this year, so the day count is taken straight
            ' from it and is zero or more.
            strComparisonDate = New String() {vdtmDOB.Day.ToString, vbstrSeparator, vdtmDOB.Month.ToString, vbstrSeparator, vdtmComparisonDate.Year.ToString}
            If IsDate(String.Concat(strComparisonDate)) Then
                'If comparison date is a recognised Date i.e. not 29th February in non
                '   leap year then...
                dtmDOBInComparisonYear = String.Concat(strComparisonDate)
            Else
                If Not IsLeapYear(vdtmComparisonDate.Year) And IsLeapYear(vdtmDOB.Year) Then
                    'If comparison year falls on a
                    'Non leap year and DOB falls on a leap year then...
                    If vdtmDOB.Day = 29 And vdtmDOB.Month = 2 Then
                        'If DOB is 29th Feb then move DOB to 1st March
                        strComparisonDate = New String() {"01", vbstrSeparator, (vdtmDOB.Month + 1).ToString, vbstrSeparator, vdtmComparisonDate.Year.ToString}
                        dtmDOBInComparisonYear = String.Concat(strComparisonDate)
                    Else
                        strComparisonDate = New String() {vdtmDOB.Day.ToString, vbstrSeparator, vdtmDOB.Month.ToString, vbstrSeparator, vdtmComparisonDate.Year.ToString}
                        dtmDOBInComparisonYear = String.Concat(strComparisonDate)
                    End If
                End If
            End If

            'FINDING NUMBER OF DAYS AGE
            rintDays = VB.DateDiff(VB.DateInterval.Day, dtmDOBInComparisonYear, vdtmComparisonDate)
        End If

        ' Only whole years are returned; the day count reaches the caller only through rintDays.
        Age = intAge

    End Function

    ''' <summary>
    ''' Returns True only when a pay matching the latest qualifying history row is found; otherwise
    ''' it returns False and leaves rdtmActiveMembership unchanged.
    ''' </summary>
    Public Function ReturnAEActiveMembershipDate(ByVal vlngFKEmployee As Integer, ByRef rdtmActiveMembership As Date) As Boolean

        Dim rsTemp As Recordset
        Dim clsPays As VELRERIX.clsPays
        Dim clsPay As VELRERIX.clsPay

        rsTemp = New Recordset
        ' The CASE turns an empty result into '0', so the query always yields one row holding the
        ' highest pay key among history rows of types 0, 1, 2 and 10.
        If gobjVELRERIX.TorteTecSelectRecordset("SELECT CASE WHEN Max(lngFKPay) IS NULL THEN '0' ELSE Max(lngFKPay) END AS lngFKPay FROM tblAutoEnrolHistory WHERE (lngFKEmployee = '" & vlngFKEmployee & "') AND (lngAutoEnrolType = '0' OR lngAutoEnrolType = '1' OR lngAutoEnrolType = '2' OR lngAutoEnrolType = '10')", rsTemp, 1) Then
            'Get last pay from ae history to see if employee ever been an active member of scheme
            rsTemp.MoveFirst()
            clsPays = New VELRERIX.clsPays
            ' A value of 0 means there is no qualifying history, and the function returns False.
            If rsTemp.Fields("lngFKPay").Value > 0 Then
                If gobjVELRERIX.TorteTecSelectPayForEmployee(vlngFKEmployee, clsPays) Then
                    'Need to loop through each pay record for this employee until locate pay that matches
                    'collection pay and obtain paydate as this is when employee became active member of the scheme
                    For Each clsPay In clsPays.CollectionObj
                        ' The loop does not stop at a match, so if several pays match, the last
                        ' one sets the date.
                        If clsPay.PKPay = rsTemp.Fields("lngFKPay").Value Then
                            rdtmActiveMembership = clsPay.PayDate
                            ReturnAEActiveMembershipDate = True
                        End If
                    Next clsPay
                Else
                    ReturnAEActiveMembershipDate = False
                End If
            End If
        End If

    End Function

    Public Function NICodeValidation(vstrNICodeLetter As String, vblnMale As Boolean, vlngMaritalStatus As qgMaritalStatusEnum, vdtmDOB As Date, ByRef rlngNICodeLetterIndex As Long, dtmAgeComparisonDate As Date) As Boolean

        'Purpose: For given employee data NI codes are checked to ensure they are appropriate.

        'Variables:'v' implies a variable is passed to this Function
        '          'r' implies reference

        Dim blnRetired As Boolean
        Dim blnPass As Boolean

        On Error GoTo ErrorHandler

        blnPass = True
        Dim clsNICodes As New VELRERIX.clsLUNICodes

        'EMPLOYEE CAN NOT BE GENDER OR MARITAL STATUS THAT CONFLICTS   
        'WITH MARRIED WOMAN REDUCED RATE NI CONTRIBUTION LETTER (b)
        'OR disabled employee letter (E) OR Company Directors (G)
        If LeftString(vstrNICodeLetter, 1) = "B" Or LeftString(vstrNICodeLetter, 1) = "E" Or LeftString(vstrNICodeLetter, 1) = "G" Then
            ' And binds tighter than Or, so this matches every male, and females who are divorced
            ' or single.
            If vblnMale Or Not vblnMale And (vlngMaritalStatus = qgMaritalStatusEnum.qgMaritalStatusDivorced Or vlngMaritalStatus = qgMaritalStatusEnum.qgMaritalStatusSingle) Then
                DisplayValidationMessage("Gender and/or Marital Status are incompatible with" & vbNewLine & "Married Woman's reduced rate NI Contribution letter.")
                blnPass = False
            End If

        End If

        ' Dates of birth on or before 1 January 1901 skip every age-based check below.
        If vdtmDOB > #1/1/1901# Then

            ' Age is measured on the comparison date passed in; any letter other than X for an
            ' under-16 fails validation.
            If Age(vdtmDOB, dtmAgeComparisonDate) < 16 And LeftString(vstrNICodeLetter, 1) <> "X" Then
                DisplayValidationMessage("NI Code Letter should be X if employee is under 16 years of age on their next payment date.")
                blnPass = False
            Else
                If vblnMale And Date.FromOADate(DateSerial(Year(CDate("06/04/2017")), Month(CDate("06/04/2017")), DatePart(DateInterval.Day, CDate("06/04/2017"))).ToOADate - DateSerial(Year(vdtmDOB), Month(vdtmDOB), DatePart(DateInterval.Day, vdtmDOB)).ToOADate) > Date.FromOADate(23725) And CDate2Julian(vdtmDOB) <= CDate2Julian(CDate("06/12/1953")) Then
                    NICodeValidation = True
                Else
                    'If State Retirement
                    If vblnMale And IsRetired(vdtmDOB, dtmAgeComparisonDate, Not vblnMale) Then
                        NICodeValidation = True
                    ElseIf Not vblnMale And IsRetired(vdtmDOB, dtmAgeComparisonDate, vblnMale) Then
                        If InStr(1, "CT", gobjGlobalData.CurrentEmployee.CurTaxCode) = 0 Then
                            'Employee is a state retiree
                            Select Case LeftString(vstrNICodeLetter, 1)
                                Case "c"
                                    'Female pensioner changed from C to not
                                    rlngNICodeLetterIndex = 2
                                    DisplayValidationMessage("Employee is over state retirement age and therefore " & vbNewLine & "the NI code has been changed to C - NOT contracted out")
                                    blnPass = True

                                Case "A", "B", "D", "E", "F", "G", "J", "L", "S"
                                    DisplayValidationMessage("Employee is over state retirement age and cannot have an " & vbNewLine & "NI code of " & LeftString(vstrNICodeLetter, 1) & ". Please check the NI code and correct it.")
                                    blnPass = False

                            End Select
                        End If
                    End If
                End If
            End If

        End If

        ' The function name holds the running value here; it is True only if a branch above set
        ' it, and it is replaced by blnPass below.
        If NICodeValidation Then
            If InStr(1, "CT", gobjGlobalData.CurrentEmployee.CurTaxCode) = 0 Then
                'Employee is a state retiree
                Select Case LeftString(vstrNICodeLetter, 1)
                    Case "c"
                        'Female pensioner changed from C to not
                        rlngNICodeLetterIndex = 2
                        DisplayValidationMessage("Employee is over state retirement age and therefore " & vbNewLine & "the NI code has been changed to C - NOT contracted out")
                        blnPass = True

                    Case "A", "B", "D", "E", "F", "G", "J", "L", "S"
                        DisplayValidationMessage("Employee is over state retirement age and cannot have an " & vbNewLine & "NI code of " & LeftString(vstrNICodeLetter, 1) & ". Please check the NI code and correct it.")
                        blnPass = False
                End Select
            End If
        End If

        ' The result is blnPass, which the failing checks above set to False.
        NICodeValidation = blnPass

        Exit Function

' Errors whose source is NORSAVEL are re-tagged with this function's name, then raised again with
' the same number and description.
ErrorHandler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modGeneric.NICodeValidation"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Checks only the length and first character of the trimmed value; a blank value returns False
    ''' without setting a message.
    ''' </summary>
    Public Function SCONValidation(ByVal vstrSCON As String, ByRef rstrValidationMessage As String) As Boolean
        '
        'Purpose:-  This Sub does the Client side validation of the 9-digit
        '           SCON format and returns appropriate messages if validation
        '           fails.
        '
        'Variables:- 'v' implies a variable is passed to this Function
        '            'r' implies reference

        Dim strLocSCON As String
        Dim blnPass As Boolean

        'Assume failure
        SCONValidation = False

        'Remove whitespaces
        strLocSCON = Trim(vstrSCON)

        'Perform check if SCON number exists
        If strLocSCON = vbNullString Then
            SCONValidation = False
            Exit Function
        End If

        'Validate SCON length
        If strLocSCON <> vbNullString Then
            ' Length is counted after trimming, so inner spaces count toward the 9.
            If strLocSCON.Length <> 9 Then
                rstrValidationMessage = "SCON must be 9 characters in length."
                SCONValidation = False
                Exit Function
            Else
                'Validate the first character of the SCON, 3,5,7 and 9 are not allowed
                If InStr("3579", LeftString(strLocSCON, 1)) > 0 Then
                    'SCON error
                    SCONValidation = False
                    rstrValidationMessage = "SCON Number First character can only be 0,1,2,4,6 or 8."
                    Exit Function
                Else
                    'SCON correct
                    SCONValidation = True
                End If
            End If
        Else
            SCONValidation = False
            Exit Function
        End If

        SCONValidation = True
    End Function

    ''' <summary>
    ''' Returns 1 January 1900 when the company calendar cannot be loaded or the frequency matches
    ''' no case below.
    ''' </summary>
    Public Function ReturnNextPayslipDateForNewEmployee(ByVal dtmJoinDate As Date, ByVal intFKCompany As Integer, ByVal vlngFKLUPayFrequency As Integer) As Date

        Dim clsCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim clsCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim clsCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim clsCompanyMonths As VELRERIX.clsCompanyMonths
        Dim clsEmployee As VELRERIX.clsEmployees
        Dim dtmPayDate As Date = #1/1/1900#
        Dim intWeekOrMonth As Integer
        Dim intNumberOfMonthsInPayPeriod As Integer
        Dim intFrequency As qgPayFrequencyEnum
        Dim lngStatus As Long
        Dim intLastPayWM As Integer
        Dim blnSuccess As Boolean
        Dim strName As String = ""
        Dim lngTorteTecFKCompany As Long

        clsCompanyWeeks = Nothing
        clsCompanyTwoWeeks = Nothing
        clsCompanyFourWeeks = Nothing
        clsCompanyMonths = Nothing

        lngStatus = 3
        Dim strTaxYear As String = ""

        'get paydate for first payslip for new employee
        'pay date as per company table or calculated paydate if actual on company table has passed
        'if weekly/monthly based employee

        'get frequency for employee and number of weeks/month in each tax year for this company
        lngStatus = 1
        ' The tax year is the first four characters of the year chosen on the main form.
        strTaxYear = LeftString(frmMDI.cboTaxYear.Text, 4)

        ' Join dates on or before 1 January 1901 are taken as unset and replaced by the current
        ' date and time.
        If dtmJoinDate <= #1/1/1901# Then dtmJoinDate = DateTime.Now()

        If IsDate(dtmJoinDate) Then
            ' The start period is only looked up for a join date inside the selected tax year;
            ' otherwise it stays 0 and defaults to 1 below.
            If IsDateWithinTaxYear(strTaxYear, dtmJoinDate) Then
                intLastPayWM = GetStartPayWM(dtmJoinDate, intFKCompany, vlngFKLUPayFrequency)
            End If
        End If

        ' A given pay frequency key takes priority over the company's default frequency.
        If vlngFKLUPayFrequency > 0 Then
            intFrequency = ReturnPayFrequencyEnumForLUPKPayFrequency(vlngFKLUPayFrequency)
        Else
            intFrequency = ReturnPayFrequencyForCompany(intFKCompany)
        End If

        'if employee didn't have any pays in the system then default last pay week/Month to 1
        If intLastPayWM = 0 Then intLastPayWM = 1
        Select Case intFrequency
            Case qgPayFrequencyEnum.qgPayFrequency_Weekly
                clsCompanyWeeks = New VELRERIX.clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(intFKCompany, clsCompanyWeeks) Then
                    ' A start week of 52 or more always looks up week 52.
                    If intLastPayWM < 52 Then
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM + 1
                        Else
                            intWeekOrMonth = intLastPayWM
                        End If
                    Else
                        intWeekOrMonth = 52
                    End If
                    dtmPayDate = clsCompanyWeeks.Item(intWeekOrMonth).PayDate
                    If intWeekOrMonth = 0 Then intWeekOrMonth = 1
                End If

            Case qgPayFrequencyEnum.qgPayFrequency_TwoWeekly
                clsCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(intFKCompany, clsCompanyTwoWeeks) Then
                    If intLastPayWM < 53 Then
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM / 2 + 1
                        Else
                            ' "/" divides in Double and is rounded to even when stored. Start week
                            ' 1 gives 0.5, stored as 0 and then moved to period 2; start week 3
                            ' gives 1.5, stored as 2.
                            intWeekOrMonth = intLastPayWM / 2
                        End If
                    Else
                        intWeekOrMonth = 27
                    End If
                    If intWeekOrMonth = 0 Then intWeekOrMonth = 2
                    dtmPayDate = clsCompanyTwoWeeks.Item(intWeekOrMonth).PayDate
                End If


            Case qgPayFrequencyEnum.qgPayFrequency_FourWeekly
                clsCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(intFKCompany, clsCompanyFourWeeks) Then
                    If intLastPayWM < 54 Then
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM / 4 + 1
                        Else
                            ' Start weeks 1 and 2 store 0 and move to period 4; start week 6 gives
                            ' 1.5, stored as 2; start week 10 gives 2.5, also stored as 2.
                            intWeekOrMonth = intLastPayWM / 4
                        End If
                    Else
                        intWeekOrMonth = 14
                    End If
                    If intWeekOrMonth = 0 Then intWeekOrMonth = 4
                    dtmPayDate = clsCompanyFourWeeks.Item(intWeekOrMonth).PayDate
                End If


            Case qgPayFrequencyEnum.qgPayFrequency_Monthly, qgPayFrequencyEnum.qgPayFrequency_Annual, qgPayFrequencyEnum.qgPayFrequency_HalfYearly, qgPayFrequencyEnum.qgPayFrequency_Quarterly

                clsCompanyMonths = New VELRERIX.clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(intFKCompany, clsCompanyMonths) Then
                    'monthly, Annual, Quarterly,
                    'get number of months in pay period of this employee
                    Select Case intFrequency
                        Case qgPayFrequencyEnum.qgPayFrequency_Monthly
                            intNumberOfMonthsInPayPeriod = 1
                        Case qgPayFrequencyEnum.qgPayFrequency_Quarterly
                            intNumberOfMonthsInPayPeriod = 3
                        Case qgPayFrequencyEnum.qgPayFrequency_HalfYearly
                            intNumberOfMonthsInPayPeriod = 6
                        Case qgPayFrequencyEnum.qgPayFrequency_Annual
                            intNumberOfMonthsInPayPeriod = 12
                    End Select
                    If intLastPayWM < 12 Then
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM + intNumberOfMonthsInPayPeriod
                        Else
                            intWeekOrMonth = intLastPayWM
                        End If
                        ' The start month plus nothing is used here, capped at 12.
                        If intWeekOrMonth > 12 Then intWeekOrMonth = 12
                    Else
                        intWeekOrMonth = 12
                    End If
                    dtmPayDate = clsCompanyMonths.Item(intWeekOrMonth).PayDate
                End If

        End Select

        Return dtmPayDate

    End Function

    ''' <summary>
    ''' Returns a pay date from the company's calendar of weeks or months, or 1 January 1900 when
    ''' that calendar cannot be loaded or the frequency matches no case below.
    ''' </summary>
    Public Function ReturnNextPayslipDate(ByVal vlngFKEmployee As Integer, ByVal vlngFKLUPayFrequency As Integer) As Date
        'This functions returns the next payslip date for a given employee
        Dim clsCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim clsCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim clsCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim clsCompanyMonths As VELRERIX.clsCompanyMonths

        Dim clsEmployee As VELRERIX.clsEmployees
        Dim dtmPayDate As Date = #1/1/1900#
        Dim intWeekOrMonth As Integer
        Dim intTaxYearEndWeekOrMonth As Integer
        Dim intNumberOfMonthsInPayPeriod As Integer
        Dim intFrequency As qgPayFrequencyEnum
        Dim intLastPayWM As Integer
        Dim intFKCompany As Integer
        Dim lngStatus As Long
        Dim intLastPayStatus As Integer
        Dim strName As String = ""

        clsCompanyWeeks = Nothing
        clsCompanyTwoWeeks = Nothing
        clsCompanyFourWeeks = Nothing
        clsCompanyMonths = Nothing

        lngStatus = 3


        'First get employee details for lastPayStatus and lastpayWM
        'get paydate for next payslip for employee
        'pay date as per company table or calculated paydate if actual on company table has passed
        'if weekly/monthly based employee
        If vlngFKEmployee > 0 Then
            clsEmployee = New VELRERIX.clsEmployees
            If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngFKEmployee, clsEmployee) Then
                If clsEmployee.Count > 0 Then
                    intFKCompany = clsEmployee.Item(1).FKCompany
                    intLastPayWM = clsEmployee.Item(1).LastPayWM
                    intFrequency = ReturnPayFrequency(vlngFKEmployee, "")
                    ' Only a last pay status of 3 moves on to the following period; any other
                    ' nonzero status looks up the last pay period again, and 0 is treated as 3.
                    lngStatus = clsEmployee.Item(1).LastPayStatus
                    If lngStatus = 0 Then
                        lngStatus = 3
                    End If
                End If
            End If
        Else
            intFKCompany = gobjGlobalData.CurrentCompany.PKCompany
            intLastPayWM = 1
            ' Without an employee, period 1 of the current company is used, and status 1 keeps it
            ' from being advanced.
            lngStatus = 1

            If vlngFKLUPayFrequency > 0 Then
                intFrequency = ReturnPayFrequencyEnumForLUPKPayFrequency(vlngFKLUPayFrequency)
            Else
                intFrequency = ReturnPayFrequencyForCompany(gobjGlobalData.CurrentCompany.PKCompany)
            End If

        End If

        'if employee didn't have any pays in the system then default last pay week/Month to 1
        If intLastPayWM = 0 Then intLastPayWM = 1
        Select Case intFrequency
            Case qgPayFrequencyEnum.qgPayFrequency_Weekly
                clsCompanyWeeks = New VELRERIX.clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(intFKCompany, clsCompanyWeeks) Then
                    ' A last week of 52 or more always looks up week 52, so the lookup never runs
                    ' past that week.
                    If intLastPayWM < 52 Then
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM + 1
                        Else
                            intWeekOrMonth = intLastPayWM
                        End If
                    Else
                        intWeekOrMonth = 52
                    End If
                    dtmPayDate = clsCompanyWeeks.Item(intWeekOrMonth).PayDate
                    If intWeekOrMonth = 0 Then intWeekOrMonth = 1
                End If

            Case qgPayFrequencyEnum.qgPayFrequency_TwoWeekly
                clsCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(intFKCompany, clsCompanyTwoWeeks) Then
                    ' From a last week of 53 on, period 27 is used.
                    If intLastPayWM < 53 Then
                        ' "/" divides in Double, and the sum is rounded to even when stored in the
                        ' Integer. A last week of 3 gives 2.5, stored as 2; a last week of 5 gives
                        ' 3.5, stored as 4.
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM / 2 + 1
                        Else
                            ' Rounding is to even here too. A last week of 1 gives 0.5, stored as
                            ' 0 and then moved to period 2; a last week of 3 gives 1.5, stored as
                            ' 2.
                            intWeekOrMonth = intLastPayWM / 2
                        End If
                    Else
                        intWeekOrMonth = 27
                    End If
                    If intWeekOrMonth = 0 Then intWeekOrMonth = 2
                    dtmPayDate = clsCompanyTwoWeeks.Item(intWeekOrMonth).PayDate
                End If


            Case qgPayFrequencyEnum.qgPayFrequency_FourWeekly
                clsCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(intFKCompany, clsCompanyFourWeeks) Then
                    ' From a last week of 54 on, period 14 is used.
                    If intLastPayWM < 54 Then
                        ' The same rounding applies after dividing by 4. A last week of 2 gives
                        ' 1.5, stored as 2; a last week of 10 gives 3.5, stored as 4.
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM / 4 + 1
                        Else
                            ' Last weeks 1 and 2 give 0.25 and 0.5, both stored as 0 and then
                            ' moved to period 4; a last week of 6 gives 1.5, stored as 2.
                            intWeekOrMonth = intLastPayWM / 4
                        End If
                    Else
                        intWeekOrMonth = 14
                    End If
                    If intWeekOrMonth = 0 Then intWeekOrMonth = 4
                    dtmPayDate = clsCompanyFourWeeks.Item(intWeekOrMonth).PayDate
                End If


            Case qgPayFrequencyEnum.qgPayFrequency_Monthly, qgPayFrequencyEnum.qgPayFrequency_Annual, qgPayFrequencyEnum.qgPayFrequency_HalfYearly, qgPayFrequencyEnum.qgPayFrequency_Quarterly

                clsCompanyMonths = New VELRERIX.clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(intFKCompany, clsCompanyMonths) Then
                    'monthly, Annual, Quarterly,
                    'get number of months in pay period of this employee
                    Select Case intFrequency
                        Case qgPayFrequencyEnum.qgPayFrequency_Monthly
                            intNumberOfMonthsInPayPeriod = 1
                        Case qgPayFrequencyEnum.qgPayFrequency_Quarterly
                            intNumberOfMonthsInPayPeriod = 3
                        Case qgPayFrequencyEnum.qgPayFrequency_HalfYearly
                            intNumberOfMonthsInPayPeriod = 6
                        Case qgPayFrequencyEnum.qgPayFrequency_Annual
                            intNumberOfMonthsInPayPeriod = 12
                    End Select
                    If intLastPayWM < 12 Then
                        If lngStatus = 3 Then
                            'using next week number
                            intWeekOrMonth = intLastPayWM + intNumberOfMonthsInPayPeriod
                        Else
                            intWeekOrMonth = intLastPayWM
                        End If
                        ' A quarterly employee whose last month is 10 gets 13 here, which is
                        ' capped to 12.
                        If intWeekOrMonth > 12 Then intWeekOrMonth = 12
                    Else
                        intWeekOrMonth = 12
                    End If
                    dtmPayDate = clsCompanyMonths.Item(intWeekOrMonth).PayDate
                End If

        End Select

        Return dtmPayDate
    End Function

End Module
