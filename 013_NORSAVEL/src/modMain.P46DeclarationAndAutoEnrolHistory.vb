' Payroll helper routines that read and write records through the gobjVELRERIX data layer, using
' the current company and employee held in gobjGlobalData. Several routines look up a pay
' frequency and then pick a period length or a company calendar from it: weekly, 2-weekly,
' 4-weekly, or month-based for any other value. Others build or insert records, or set the
' auto-enrolment flag on the global data. Errors are re-raised to the caller, with
' NORSAVEL-sourced errors relabelled first. The exception is ReturnHolidayAddition, which shows
' the error itself and returns False.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports DORVAVO
Imports NORMEVEX
Imports ADODB
Imports BRASAVEL
Imports GalneRen1718
Imports BELDAVO

Partial Module modMain

    '---------------------------------------------------------------------------------------
    ' Procedure : InsertP46Declaration
    ' DateTime  : 20/11/2006
    ' Purpose   : Inserts a P46Declaration record
    '---------------------------------------------------------------------------------------

    Public Function InsertP46Declaration( _
        ByVal vlngFKEmployee As Integer _
        ) As Boolean

        ' A declaration object is always built, but it is only sent to the data layer in the RTI
        ' case below. In every other case the function returns its default of False without
        ' touching the database.
        Dim objP46Declaration As New VELRERIX.clsP46Declaration

        On Error GoTo ErrLabel
        With objP46Declaration
            .FKEmployee = vlngFKEmployee
            ' Only FKEmployee and Declaration2 are set here. Any other field reaches the insert
            ' with whatever default the class gives it.
            .Declaration2 = True
        End With

        'insert P46declaration
        If gobjGlobalData.CurrentCompany.RTIEnabled And gobjGlobalData.CurrentCompany.SchemeType = 2 Then
            ' The result of the insert becomes the return value. A caller therefore cannot tell a
            ' failed insert from a company that was skipped because it is not RTI-enabled or its
            ' scheme type is not 2.
            InsertP46Declaration = gobjVELRERIX.TorteTecInsertEntity( _
                "P46Declaration", _
                objP46Declaration)
        End If

        GoTo CleanUpAndExit

ErrLabel:
        With Err
            ' Errors whose source is NORSAVEL, in any case, are relabelled with this procedure's
            ' name before being raised again to the caller. Other sources are passed on unchanged.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.InsertP46Declaration"
            End If
            ' Raising again sends the error to the caller, so the CleanUpAndExit release is not
            ' reached on this path.
            .Raise(Err.Number, .Source, Err.Description)
        End With

CleanUpAndExit:
        ' Releases the declaration object on the normal path only.
        objP46Declaration = Nothing
        Exit Function
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : ReturnHolidayAddition
    ' Purpose   : For the current company, return the first PKAdditionDeduction for an addition that is marked as holiday pay
    '---------------------------------------------------------------------------------------
    Public Function ReturnHolidayAddition( _
    ByVal vblnSubcontractor As Boolean, _
    ByRef rblnAdditionFound As Boolean, _
    ByRef rlngHolidayAddition As Integer _
    ) As Boolean

        On Error GoTo ErrLabel

        Dim objHolidayAddition As VELRERIX.clsAdditionDeduction
        ' Each candidate addition for the current company is scanned in collection order, and the
        ' first match wins.
        Dim colAddition As New clsAdditionDeductions

        ' If the select fails, the loop is skipped and the function still returns True with both
        ' ByRef outputs untouched.
        If gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, colAddition) Then
            For Each objHolidayAddition In colAddition.CollectionObj
                ' For subcontractors the match is by the exact description "Retention Released".
                ' For payroll that description is excluded instead, and the HolidayPay flag must
                ' be set.
                If vblnSubcontractor Then
                    'cis
                    If objHolidayAddition.Description = "Retention Released" Then
                        rblnAdditionFound = True
                        rlngHolidayAddition = objHolidayAddition.PKAdditionDeduction
                        Exit For
                    End If
                Else
                    'payroll
                    If gobjGlobalData.CurrentCompany.CalculationType = 2 Then
                        If objHolidayAddition.HolidayPay = True _
                                And (objHolidayAddition.Description <> "Retention Released") _
                                And (objHolidayAddition.UmbrellaExp = True) Then
                            rblnAdditionFound = True
                            rlngHolidayAddition = objHolidayAddition.PKAdditionDeduction
                            Exit For
                        End If
                    Else
                        If objHolidayAddition.HolidayPay = True _
                                And (objHolidayAddition.Description <> "Retention Released") Then
                            rblnAdditionFound = True
                            rlngHolidayAddition = objHolidayAddition.PKAdditionDeduction
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        ' True only means no error occurred. rblnAdditionFound is only ever set to True and never
        ' cleared, so the caller must set it to False before calling.
        ReturnHolidayAddition = True

        GoTo CleanUpAndExit

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnHolidayAddition"
            End If
            ' The error is shown to the user here rather than raised. The function then exits with
            ' its default return value of False.
            DisplayErrorMessage(Err)
        End With

CleanUpAndExit:
        Exit Function
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : ReturnEffectiveDate
    ' Purpose   : Returns the start date of the period following the given pay period
    '---------------------------------------------------------------------------------------
    Public Function ReturnEffectiveDate( _
    ByVal vstrPayFrequency As String, _
    ByVal vintPayPeriod As Integer, _
    ByVal vlngFKPayFreq As Long) As Date

        On Error GoTo ErrLabel

        Dim dtmEffectiveStartDate As Date
        Dim MonthNo As Integer
        Dim blnValue As Boolean

        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCompanyFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCompanyMonth As VELRERIX.clsCompanyMonth
        Dim objCompanyWeek As VELRERIX.clsCompanyWeek

        Dim lstrPayFrequency As String

        lstrPayFrequency = ""
        blnValue = False

        'get the pay frequency
        objLUPayFrequencys = New clsLUPayFrequencys
        ' The pay frequency is looked up from its key and upper-cased, so the string comparisons
        ' below match whatever case the table holds. If the lookup fails, lstrPayFrequency stays
        ' empty and the month calendar is used further down.
        blnValue = gobjVELRERIX.TorteTecSelectEntity( _
            "LUPayFrequency", _
            vlngFKPayFreq, _
            objLUPayFrequencys)
        If blnValue Then
            lstrPayFrequency = UCase$(objLUPayFrequencys(1).PayFrequency)
        End If

        'If this is missing then set to 1
        If vintPayPeriod = 0 And lstrPayFrequency <> "2-WEEKLY" Then
            ' A period of 0 is treated as period 1, except for 2-weekly frequencies, which get
            ' their own default of 2 later. Next comes the conversion step. It only fires when
            ' vstrPayFrequency equals one of the upper-cased names, so the caller must pass that
            ' argument in upper case. When the stored frequency is week-based and vstrPayFrequency
            ' is month-based, ReturnMonthFromWeekNo supplies the month number that replaces the
            ' period.
            vintPayPeriod = 1
        End If

        'convert the pay period between week based and month based frequencies
        If (lstrPayFrequency = UCase$("Weekly") _
        Or lstrPayFrequency = UCase$("2-weekly") _
        Or lstrPayFrequency = UCase$("4-weekly")) _
        And (vstrPayFrequency = UCase$("Monthly") _
        Or vstrPayFrequency = UCase$("Quarterly") _
        Or vstrPayFrequency = UCase$("Half-Yearly") _
        Or vstrPayFrequency = UCase$("Annual")) Then

            'find the corresponding month
            ReturnMonthFromWeekNo(vintPayPeriod, MonthNo)

            'set the pay period to be this month
            vintPayPeriod = MonthNo

        ElseIf (lstrPayFrequency = UCase$("Monthly") _
        Or lstrPayFrequency = UCase$("Quarterly") _
        Or lstrPayFrequency = UCase$("Half-Yearly") _
        Or lstrPayFrequency = UCase$("Annual")) _
        And (vstrPayFrequency = UCase$("Weekly") _
        Or vstrPayFrequency = UCase$("2-weekly") _
        Or vstrPayFrequency = UCase$("4-weekly")) Then


            ' In the reverse case, where the stored frequency is month-based and vstrPayFrequency
            ' is week-based, the week number is mapped to a month number by fixed ranges. For
            ' example, period 10 falls in 9 to 13 and becomes 4, and period 50 becomes 12. Any
            ' value not listed, such as 53, passes through unchanged.
            Select Case vintPayPeriod
                Case 0
                    vintPayPeriod = 0
                Case 1, 2, 3, 4
                    vintPayPeriod = 2
                Case 5, 6, 7, 8
                    vintPayPeriod = 3
                Case 9, 10, 11, 12, 13
                    vintPayPeriod = 4
                Case 14, 15, 16, 17
                    vintPayPeriod = 5
                Case 18, 19, 20, 21
                    vintPayPeriod = 6
                Case 22, 23, 24, 25, 26
                    vintPayPeriod = 7
                Case 27, 28, 29, 30
                    vintPayPeriod = 8
                Case 31, 32, 33, 34, 35
                    vintPayPeriod = 9
                Case 36, 37, 38, 39
                    vintPayPeriod = 10
                Case 40, 41, 42, 43
                    vintPayPeriod = 11
                Case 44, 45, 46, 47
                    vintPayPeriod = 12
                Case 48, 49, 50, 51, 52
                    vintPayPeriod = 12
            End Select

        End If

        'If this is missing then set to 1
        If vintPayPeriod = 0 And lstrPayFrequency <> "2-WEEKLY" Then
            ' A 0 kept by the mapping above is raised to 1 here, again except for 2-weekly.
            vintPayPeriod = 1
        End If

        ' The branch depends on the looked-up frequency, not on vstrPayFrequency. An empty or
        ' unrecognised frequency falls to the month calendar.
        Select Case UCase$(lstrPayFrequency)
            Case "WEEKLY"
                objCompanyWeeks = New clsCompanyWeeks
                blnValue = gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany( _
                    gobjGlobalData.CurrentCompany.PKCompany, _
                    objCompanyWeeks)
                If blnValue Then
                    For Each objCompanyWeek In objCompanyWeeks.CollectionObj
                        ' The first calendar entry in collection order whose number is greater
                        ' than the period gives the result. With period 10 this is week 11's start
                        ' date, so the result depends on the weeks arriving in ascending order.
                        If objCompanyWeek.WeekNumber > vintPayPeriod Then
                            dtmEffectiveStartDate = objCompanyWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyWeek.WeekNumber = 53 And vintPayPeriod = 53 Then
                            dtmEffectiveStartDate = DateAdd(DateInterval.Day, 1, objCompanyWeek.WeekStartDate)
                            Exit For
                        End If
                    Next
                End If

            Case "2-WEEKLY"
                'If this is missing then set to 2
                If vintPayPeriod = 0 Then
                    ' For 2-weekly, a period of 0 becomes 2. The final-period special case is week
                    ' number 54.
                    vintPayPeriod = 2
                End If

                objCompanyTwoWeeks = New clsCompanyTwoWeeks
                blnValue = gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany( _
                    gobjGlobalData.CurrentCompany.PKCompany, _
                    objCompanyTwoWeeks)
                If blnValue Then
                    For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj
                        If objCompanyTwoWeek.WeekNumber > vintPayPeriod Then
                            dtmEffectiveStartDate = objCompanyTwoWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyTwoWeek.WeekNumber = 54 And vintPayPeriod = 54 Then
                            dtmEffectiveStartDate = DateAdd(DateInterval.Day, 1, objCompanyTwoWeek.WeekStartDate)
                            Exit For
                        End If
                    Next
                End If

            Case "4-WEEKLY"
                objCompanyFourWeeks = New clsCompanyFourWeeks
                blnValue = gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany( _
                    gobjGlobalData.CurrentCompany.PKCompany, _
                    objCompanyFourWeeks)
                If blnValue Then
                    For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj
                        If objCompanyFourWeek.WeekNumber > vintPayPeriod Then
                            dtmEffectiveStartDate = objCompanyFourWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyFourWeek.WeekNumber = 56 And vintPayPeriod = 56 Then
                            ' For 4-weekly, the final-period special case is week number 56.
                            dtmEffectiveStartDate = DateAdd(DateInterval.Day, 1, objCompanyFourWeek.WeekStartDate)
                            Exit For
                        End If
                    Next
                End If

            Case Else
                objCompanyMonths = New clsCompanyMonths
                blnValue = gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany( _
                    gobjGlobalData.CurrentCompany.PKCompany, _
                    objCompanyMonths)
                If blnValue Then
                    For Each objCompanyMonth In objCompanyMonths.CollectionObj
                        ' For month calendars, a period of 3 returns month 4's start date. Month
                        ' 12 with period 12 returns the day after month 12's start.
                        If objCompanyMonth.MonthNumber > vintPayPeriod Then
                            dtmEffectiveStartDate = objCompanyMonth.MonthStartDate
                            Exit For
                        ElseIf objCompanyMonth.MonthNumber = 12 And vintPayPeriod = 12 Then
                            dtmEffectiveStartDate = DateAdd(DateInterval.Day, 1, objCompanyMonth.MonthStartDate)
                            Exit For
                        End If
                    Next
                End If
        End Select

        ' If no calendar entry matched, or the calendar select failed, this is the default Date
        ' value.
        ReturnEffectiveDate = dtmEffectiveStartDate

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopEffectivedateCbo"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function
    End Function

    ''' <summary>
    ''' Runs a PAYE tax calculation on a P45 gross pay figure. It returns the calculated tax through
    ''' rdblCalculatedTax, or 0 with a False result when the calculator reports an error.
    ''' </summary>
    Public Function P45Check( _
        ByRef rdblCalculatedTax As Double, _
        ByVal vblnUsePreBudgetTaxRates As Boolean, _
        ByVal vstrTaxCode As String, _
        ByVal vstrPayFreq As String, _
        ByVal vdblP45GrossPay As Double, _
        ByVal vlngPayWM As Long, _
        ByVal vlngPKCompany As Long _
        ) As Boolean

        Dim lobjPAYE As New BELDAVO.PAYEX
        Dim lintDate As Integer
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyWeeks As clsCompanyWeeks

        ' Starts as True and is only set to False when PAYErr is non-zero. There is no error
        ' handler, so exceptions propagate directly.
        P45Check = True

        With lobjPAYE
            .PIN = "PAYE-LICENCE-PIN"
            .TaxYear = Year(CDate("06/04/2017"))
            .TaxCode = vstrTaxCode
            .PayFreq = vstrPayFreq
            .BasicPay = vdblP45GrossPay
            ' TaxWM is the week or month number. It is also used below as the index into the
            ' company calendar collection.
            .TaxWM = vlngPayWM

            If vblnUsePreBudgetTaxRates Then
                ' When pre-budget rates are requested, PayDate is fixed at 1 instead of being
                ' derived from the calendar.
                .PayDate = 1
            Else
                Select Case vstrPayFreq
                    Case "Monthly"
                        objCompanyMonths = New clsCompanyMonths
                        If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngPKCompany, objCompanyMonths) Then
                            ' PayDate becomes the day count from a fixed start day, built with the
                            ' locale date separator, to that month's pay date, plus one so the
                            ' start day itself counts as day 1. For example, a pay date 30 days
                            ' after the start day gives 31.
                            lintDate = objCompanyMonths(.TaxWM).PayDate.ToOADate - CDate("06" & DateSeparator() & "04" & DateSeparator() & Year(CDate("06/04/2017"))).ToOADate + 1 'added 1 cos there is a day inbetween
                        End If

                    Case "Weekly"
                        objCompanyWeeks = New clsCompanyWeeks
                        If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngPKCompany, objCompanyWeeks) Then
                            lintDate = objCompanyWeeks(.TaxWM).PayDate.ToOADate - CDate("06" & DateSeparator() & "04" & DateSeparator() & Year(CDate("06/04/2017"))).ToOADate + 1 'added 1 cos there is a day inbetween
                        End If

                End Select
                ' For pay frequencies other than "Monthly" or "Weekly", which are matched
                ' case-sensitively, lintDate stays 0. The same happens when the calendar select
                ' fails.
                .PayDate = lintDate
            End If

            ' Tax() performs the calculation from the properties set above. The outcome is read
            ' from PAYErr and TaxTP.
            .Tax()

            If .PAYErr <> 0 Then
                rdblCalculatedTax = 0
                P45Check = False
            Else
                rdblCalculatedTax = .TaxTP
            End If
        End With

        lobjPAYE = Nothing

    End Function

    ''' <summary>
    ''' Counts the company's employees per pay frequency and returns the name of the one with the
    ''' highest count. Its key is returned through rlngFKLUPayrequency.
    ''' </summary>
    Public Function GetMostPopularPayFrequencyForCompany( _
        ByVal vlngFKCompany As Integer, _
        ByRef rlngFKLUPayrequency As Integer _
        ) As String

        Dim strSQL As String = ""
        Dim lstrPayFrequency As String = ""
        Dim objRecordset As Recordset

        On Error GoTo ErrLabel

        ' Rows are grouped by frequency key and name and then sorted by count, highest first, so
        ' the first row is the most common frequency. Ties come back in whatever order the
        ' database returns.
        strSQL = "SELECT     " & _
        "tblEmployee.lngFKLUPayFrequency, " & _
        "COUNT(tblEmployee.lngFKLUPayFrequency) AS lngfklupayfrequencyCount, " & _
        " tblLUPayFrequency.strPayFrequency " & _
        "FROM         tblEmployee INNER JOIN " & _
        "tblLUPayFrequency ON tblEmployee.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency " & _
        "WHERE tblEmployee.lngFKCompany = " & vlngFKCompany & _
        " GROUP BY tblEmployee.lngFKLUPayFrequency, tblLUPayFrequency.strPayFrequency ORDER BY lngfklupayfrequencyCount DESC"

        objRecordset = New Recordset
        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, objRecordset, 1) Then
            ' When the company has no employees, or the select fails, the function returns an
            ' empty string and leaves rlngFKLUPayrequency unchanged.
            If Not (objRecordset.BOF And objRecordset.EOF) Then
                objRecordset.MoveFirst()
                rlngFKLUPayrequency = CInt(objRecordset.Fields("lngFKLUPayFrequency").Value)
                lstrPayFrequency = CStr(objRecordset.Fields("strPayFrequency").Value)
            End If
        End If

CleanUpAndExit:
        objRecordset = Nothing
        ' The Return ends the function here, so the error block below is reached only through On
        ' Error.
        Return lstrPayFrequency

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.GetMostPopularPayFrequencyForCompany"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '---------------------------------------------------------------------------------------
    '29 January 2008
    '---------------------------------------------------------------------------------------
    Public Function ReturnPreviousPayReferencePeriod( _
    ByRef rdtmPreviousPayReferenceStartDate As Date, _
    ByRef rdtmPreviousPayReferenceEndDate As Date, _
    ByVal vdtmPayReferencePeriodStart As Date, _
    ByVal vdtmPayReferencePeriodEnd As Date, _
    ByVal vlngFKLUPayFrequency As Long _
    ) As Boolean
        'Returns the start and end dates  of the previous pay period based in the current pay period supplied by the parameters
        'PayReference StartDate and EndDate
        Dim objPayFrequency As New clsLUPayFrequencys
        Dim lblnSuccess As Boolean
        Dim lstrPayFrequency As String = ""
        Dim objPayHistory As New clsPayHistorys

        On Error GoTo ErrLabel

        ' The frequency name is first taken from the supplied lookup key.
        lblnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objPayFrequency)
        If lblnSuccess Then
            lstrPayFrequency = objPayFrequency(1).PayFrequency
        End If

        If lstrPayFrequency = "" Then
            ' If that yields nothing, the current employee's pay history is fetched instead.
            lblnSuccess = gobjVELRERIX.TorteTecSelectEntityByFK( _
            "PayHistory", "Employee", _
            gobjGlobalData.CurrentEmployee.PKEmployee, _
            objPayHistory)
            If lblnSuccess Then
                ' The frequency key is taken from the last item of the history collection, indexed
                ' by Count. Its name is then looked up.
                lblnSuccess = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", objPayHistory(objPayHistory.Count).FKPayFrequency, objPayFrequency)
                If lblnSuccess Then
                    lstrPayFrequency = objPayFrequency(1).PayFrequency
                End If
            End If
        End If

        ' Names are compared case-sensitively against exact spellings. An unmatched or empty name
        ' leaves both ByRef dates unchanged, yet the function still returns True.
        If lstrPayFrequency = "Weekly" Then
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Day, -7, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Day, -7, vdtmPayReferencePeriodEnd)

        ElseIf lstrPayFrequency = "2-weekly" Then
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Day, -14, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Day, -14, vdtmPayReferencePeriodEnd)

        ElseIf lstrPayFrequency = "4-weekly" Then
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Day, -28, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Day, -28, vdtmPayReferencePeriodEnd)

        ElseIf lstrPayFrequency = "Monthly" Then
            ' Month-based periods step back by calendar months. DateAdd clamps to the end of a
            ' shorter month, so a day-31 start moved back one month lands on that month's last day
            ' rather than overflowing.
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Month, -1, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Month, -1, vdtmPayReferencePeriodEnd)

        ElseIf lstrPayFrequency = "Quarterly" Then
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Month, -3, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Month, -3, vdtmPayReferencePeriodEnd)

        ElseIf lstrPayFrequency = "Half-Yearly" Then
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Month, -6, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Month, -6, vdtmPayReferencePeriodEnd)

        ElseIf lstrPayFrequency = "Annual" Then
            rdtmPreviousPayReferenceStartDate = DateAdd(DateInterval.Month, -12, vdtmPayReferencePeriodStart)
            rdtmPreviousPayReferenceEndDate = DateAdd(DateInterval.Month, -12, vdtmPayReferencePeriodEnd)
        End If

        ' True means no error was raised, not that a frequency was matched.
        ReturnPreviousPayReferencePeriod = True

        GoTo CleanUpAndExit

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnPreviousPayReferencePeriod"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

CleanUpAndExit:
        Exit Function

    End Function


    '---------------------------------------------------------------------------------------
    '10 April 2008

    '20/07/2009 - Internal number 4 added as a valid end character
    '---------------------------------------------------------------------------------------
    Public Function SetAutoEnrolmentPINIndicator(ByVal robjRegistration As VELRERIX.clsRegistration) As Boolean
        Dim lstrAutoEnrolmentPIN As String = ""
        On Error GoTo ErrLabel

        ' A missing registration clears the flag and counts as success.
        If robjRegistration Is Nothing Then
            'global boolean removed from structure as this is set pointless so setting it here (every global variable should be documented)
            gobjGlobalData.AutoEnrolmentPIN = False
            Return True
        End If

        ' Only the third PIN group, plus the first character of the first group, decides the flag.
        lstrAutoEnrolmentPIN = robjRegistration.RegistrationPINGroup3

        ' The flag can only be set when the group's last character is one of 2, 3, 4, 6, 7 or 9.
        ' Any other last character clears it.
        If "234679".Contains(Right(lstrAutoEnrolmentPIN, 1)) Then
            ' Even with a qualifying last character, the flag is cleared when the whole group
            ' equals 8802 or 8902. It is also cleared when group 1 starts with "4" and group 3
            ' ends with "4". For example, group 1 starting with "4" and group 3 ending "…4" gives
            ' False, while group 3 ending "…7" gives True.
            If lstrAutoEnrolmentPIN = CStr(8802) _
                Or lstrAutoEnrolmentPIN = CStr(8902) _
                Or (Left(robjRegistration.RegistrationPINGroup1, 1) = "4" _
                And Right(lstrAutoEnrolmentPIN, 1) = "4") Then
                gobjGlobalData.AutoEnrolmentPIN = False
            Else
                gobjGlobalData.AutoEnrolmentPIN = True
            End If
        Else
            'global boolean removed from structure as this is set pointless so setting it here (every global variable should be documented)
            gobjGlobalData.AutoEnrolmentPIN = False
        End If

        ' Every non-error path returns True, whatever value the flag ends with.
        Return True

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetAutoEnrolmentPINIndicator"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Fills the supplied history object for the current employee, but only when the company's
    ''' DutyStart is not the sentinel date in the check below. Otherwise the object is left
    ''' untouched and the function returns False.
    ''' </summary>
    Public Function BuildAutoEnrolHistoryCollection(ByVal vdtmdate As Date, ByVal vintAutoEnrolType As Integer, ByRef robjAutoEnrolmentHistory As VELRERIX.clsAutoEnrolHistory) As Boolean


        On Error GoTo ErrLabel


        ' The comparison is against an exact sentinel value. Any other date, including an earlier
        ' one, counts as a duty start.
        If gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800# Then


            With robjAutoEnrolmentHistory
                .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                ' FKpay is fixed at -1 rather than taken from a pay record.
                .FKpay = -1
                ' The date is stored as text formatted day/month/year. Anything reading TypeDate
                ' back must parse it in that order.
                .TypeDate = FormatString(vdtmdate, "dd/MM/yyyy")
                .AutoEnrolType = vintAutoEnrolType
                ' Created and Modified each call Now separately, so they can differ by a few
                ' ticks.
                .Created = Now
                .Modified = Now
            End With
            ' The return value only reports whether the object was filled. Nothing is saved here,
            ' so the caller must persist the object itself.
            BuildAutoEnrolHistoryCollection = True
        End If

        GoTo CleanUpAndExit

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.BuildAutoEnrolHistoryCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

CleanUpAndExit:
        Exit Function

    End Function

End Module
