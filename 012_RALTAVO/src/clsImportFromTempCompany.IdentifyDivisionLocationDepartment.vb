' Resolves values read from an import into keys of existing records: company divisions, locations,
' departments, payroll statuses and employees, plus an effective date for a pay period. The Select
' functions load lookup or per-company collections through the shared gobjRALTAVO object, creating
' the collection when the caller passes Nothing. The Identify functions then scan those
' collections case-insensitively and hand the matching primary key back by reference, with -1
' meaning no match. IdentifyEmployeeRecordByStaffNo relies on IdentifyLUPayrollStatusRecord to
' find the "Left" status, and ReturnEffectiveDate relies on ReturnMonthFromWeekNo to turn week
' numbers into months. Each method traps errors, relabels a QTAC1516 Source with a class-qualified
' name and raises the error again to its caller.
Partial Public Class clsImportFromTempCompany

    Public Function SelectLUNICodeRecords(ByRef rcolLUNICodes As clsLUNICodes) As Boolean

        On Error GoTo Err_Trap

        ' Because the parameter is ByRef, a Nothing argument is replaced by a new empty collection
        ' that the caller receives back, so the lookup always has an object to fill.
        If rcolLUNICodes Is Nothing Then rcolLUNICodes = New clsLUNICodes

        ' Passes the entity name "LUNICode" and the primary-key-name field selection. The Boolean
        ' the lookup returns becomes this function's result, and any error it raises goes to
        ' Err_Trap.
        SelectLUNICodeRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.TorteTecFieldSelectionEnumPrimaryKeyName, rcolLUNICodes, False, False)

Exit_Function:

        Exit Function

Err_Trap:

        ' Errors whose Source is QTAC1516 get this method's name so the caller can see where the
        ' failure happened. Other sources pass through unchanged, and Raise hands the error back
        ' to the caller rather than swallowing it.
        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.SelectLUNICodeRecords"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function
    Public Function SelectDivisionRecordsforCompany(ByRef rcolDivisions As clsDivisions, ByVal vlngFKCompany As Integer) As Boolean

        On Error GoTo Err_Trap

        ' As with the LUNICode lookup, a Nothing argument becomes a new collection that the caller
        ' gets back through ByRef.
        If rcolDivisions Is Nothing Then rcolDivisions = New clsDivisions

        ' Fills the collection with the divisions of the given company key, and the lookup's
        ' Boolean becomes the result.
        SelectDivisionRecordsforCompany = gobjRALTAVO.TorteTecSelectDivisionsForCompany(vlngFKCompany, rcolDivisions)

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.SelectDivisionRecordsforCompany"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

        GoTo Exit_Function

    End Function
    Public Function SelectLocationRecordsforCompany(ByRef rcolLocations As clsLocations, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo Err_Trap

        ' A Nothing argument becomes a new collection that the caller receives back, so the lookup
        ' below has an object to fill.
        If rcolLocations Is Nothing Then rcolLocations = New clsLocations

        ' Fills the collection with the locations of the given company key, and the lookup's
        ' Boolean becomes the result.
        SelectLocationRecordsforCompany = gobjRALTAVO.TorteTecSelectLocationsForCompany(vlngPKCompany, rcolLocations)

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.SelectLocationRecordsforCompany"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

        GoTo Exit_Function

    End Function
    Public Function IdentifyEmployeeRecordByStaffNo( _
                ByVal vstrStaffNO As String, _
                ByVal vcolEmployeesForCompanys As clsEmployeesForCompanys, _
                ByRef rlngFKEmployee As Integer, _
                ByRef rblnLeaver As Boolean) As Boolean
        '********************************************************************************
        'Description:  identify employee number returning also left employee no
        '
        'Parameters:    vstrStaffNO - The staff number to identify,
        '               vcolEmployeesForCompanys - the employees collection
        '                                          to search
        '               rlngFKEmployee - returning reference to employee table
        '               rblnLeaver - returning employee currently pay status = Left
        '********************************************************************************
        Dim objLUPayrollStatuss As New clsLUPayrollStatuss
        Dim blnFound As Boolean
        Dim lngPayrollStatus As Integer
        Dim i As Integer
        Dim lngCounter As Integer
        Dim strStaffNo As String
        Dim strstatus As String = ""
        On Error GoTo Err_Trap

        blnFound = False
        rblnLeaver = False
        ' -1 is the not-found marker. Callers need to check it as well as the result, because a
        ' leaver comes back with False but with a real key.
        rlngFKEmployee = -1

        ' Two forms are kept: strLookUp loses its leading zeros below so it can be re-padded,
        ' while strStaffNo keeps the trimmed input for a direct comparison.
        Dim strLookUp As String = Trim(vstrStaffNO)
        strStaffNo = Trim(vstrStaffNO)

        ' Strips leading zeros one at a time, so "00123" becomes "123". An empty or all-zero
        ' number ends up as "".
        While Len(strLookUp) <> 0
            If Not (Left(strLookUp, 1) = "0") Then Exit While
            strLookUp = Right(strLookUp, Len(strLookUp) - 1)
        End While


        ' Loads the payroll status lookup and finds the key of the "Left" status. If no "Left" row
        ' exists, IdentifyLUPayrollStatusRecord falls back to the first status's key, so employees
        ' with that status are then treated as leavers.
        SelectLUPayrollStatusRecords(objLUPayrollStatuss)
        IdentifyLUPayrollStatusRecord("Left", objLUPayrollStatuss, lngPayrollStatus)
        ' Each pass tries the stripped number with one more leading zero, up to a total length of
        ' 14. For "123" the passes run from 3 to 14 and test "123", "0123" and so on up to eleven
        ' zeros. A stripped number longer than 14 characters skips the loop entirely, and the
        ' function returns False with -1.
        For lngCounter = Len(strLookUp) To 14
            For i = 1 To vcolEmployeesForCompanys.Count
                With vcolEmployeesForCompanys.Item(i)
                    ' The stored number is uppercased and compared both with the zero-padded form
                    ' and with the trimmed input as given. The first employee in collection order
                    ' that matches wins.
                    If UCase(.StaffNo) = strstatus & UCase(strLookUp) Or UCase(.StaffNo) = strStaffNo Then
                        ' A match on a leaver still returns its key and sets rblnLeaver, but the
                        ' result stays False. This lets a caller tell "not found" (-1) apart from
                        ' "found but left".
                        If .FKLUPayrollStatus = lngPayrollStatus Then
                            rblnLeaver = True
                            blnFound = False
                            rlngFKEmployee = .PKEmployee
                            ' Exit For leaves only the inner employee loop. The check after the
                            ' loop then stops the outer padding loop once either flag is set.
                            Exit For
                        Else
                            rblnLeaver = False
                            rlngFKEmployee = .PKEmployee
                            blnFound = True
                            Exit For
                        End If
                    End If
                End With
            Next i
            If rblnLeaver = True Or blnFound = True Then Exit For
            ' Adds one zero to the prefix for the next pass, so the padded form grows by one
            ' character each time.
            strstatus = strstatus + "0"
        Next

        If rlngFKEmployee = -1 Then
            blnFound = False
        End If


        IdentifyEmployeeRecordByStaffNo = blnFound

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.IdentifyEmployeeRecordByStaffNo"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

        GoTo Exit_Function

    End Function
    Public Function IdentifyDivisionRecord( _
                ByVal vstrDivision As String, _
                ByVal vcoldivisions As clsDivisions, _
                ByRef rlngFKdivision As Integer, _
                Optional ByVal vlngFKCompany As Integer = 0) As Boolean

        On Error GoTo Err_Trap
        Dim blnIdentified As Boolean
        Dim lngCounter As Integer
        Dim strDivision As String

        blnIdentified = False
        rlngFKdivision = -1
        strDivision = Trim(vstrDivision)

        ' With no company given (0), the first name match in any company is taken, and the blank
        ' or NONE fallback never applies.
        If vlngFKCompany = 0 Then
            For lngCounter = 1 To vcoldivisions.Count
                With vcoldivisions.Item(lngCounter)
                    ' Only the input is trimmed. A stored name with surrounding spaces therefore
                    ' does not match, although case is ignored on both sides.
                    If UCase(.DivisionName) = UCase(strDivision) Then
                        rlngFKdivision = .PKDivision
                        blnIdentified = True
                        Exit For
                    End If
                End With
            Next
        Else
            For lngCounter = 1 To vcoldivisions.Count
                With vcoldivisions.Item(lngCounter)
                    If UCase(.DivisionName) = UCase(strDivision) And .FKCompany = vlngFKCompany Then
                        rlngFKdivision = .PKDivision
                        blnIdentified = True
                        Exit For
                    End If
                End With
            Next
            ' A name that is blank or contains "NONE" anywhere, in any case, falls back to the key
            ' returned by TorteTecSelectPrimaryKeyNone, so "Nonexec" qualifies as well. This fallback
            ' applies only when a company is given.
            If rlngFKdivision = -1 And ((strDivision = "") Or InStr(1, UCase(strDivision), "NONE") > 0) Then
                blnIdentified = gobjRALTAVO.TorteTecSelectPrimaryKeyNone("Division", vlngFKCompany, rlngFKdivision)
            End If
        End If

        IdentifyDivisionRecord = blnIdentified

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.IdentifyDivisionRecord"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

        GoTo Exit_Function

    End Function
    Public Function IdentifyLocationRecord( _
            ByVal vstrLocation As String, _
            ByVal vcolLocations As clsLocations, _
            ByRef rlngFKLocation As Integer, _
            Optional ByVal vlngFKCompany As Integer = 0) As Boolean

        On Error GoTo Err_Trap
        Dim blnIdentified As Boolean
        Dim lngCounter As Integer
        Dim strLocation As String

        blnIdentified = False
        rlngFKLocation = -1
        strLocation = Trim(vstrLocation)

        ' Same structure as the division lookup. With company 0 the first location name match
        ' across all companies is taken, with no fallback.
        If vlngFKCompany = 0 Then
            For lngCounter = 1 To vcolLocations.Count
                With vcolLocations.Item(lngCounter)
                    If UCase(.LocationName) = UCase(strLocation) Then
                        rlngFKLocation = .PKLocation
                        blnIdentified = True
                        Exit For
                    End If
                End With
            Next
        Else
            For lngCounter = 1 To vcolLocations.Count
                With vcolLocations.Item(lngCounter)
                    ' A name match counts only if the location also belongs to the given company,
                    ' so the same name in another company is skipped.
                    If UCase(.LocationName) = UCase(strLocation) And .FKCompany = vlngFKCompany Then
                        rlngFKLocation = .PKLocation
                        blnIdentified = True
                        Exit For
                    End If
                End With
            Next
            ' When nothing matched and the name is blank or contains NONE, both the result and the
            ' key come from TorteTecSelectPrimaryKeyNone, which writes the key back through
            ' rlngFKLocation.
            If rlngFKLocation = -1 And ((strLocation = "") Or InStr(1, UCase(strLocation), "NONE") > 0) Then
                blnIdentified = gobjRALTAVO.TorteTecSelectPrimaryKeyNone("Location", vlngFKCompany, rlngFKLocation)
            End If
        End If

        IdentifyLocationRecord = blnIdentified

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.IdentifyLocationRecord"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

        GoTo Exit_Function

    End Function
    Public Function IdentifyDepartmentRecord( _
            ByVal vstrDepartment As String, _
            ByVal vcolDepartments As clsDepartments, _
            ByRef rlngFKDepartment As Integer, _
            Optional ByVal vlngFKCompany As Integer = 0) As Boolean

        On Error GoTo Err_Trap
        Dim blnIdentified As Boolean
        Dim lngCounter As Integer
        Dim strDepartment As String

        blnIdentified = False
        rlngFKDepartment = -1
        strDepartment = Trim(vstrDepartment)

        ' Same two-branch scheme as divisions and locations. Company 0 means the first name match
        ' in any company wins.
        If vlngFKCompany = 0 Then
            For lngCounter = 1 To vcolDepartments.Count
                With vcolDepartments.Item(lngCounter)
                    If UCase(.DepartmentName) = UCase(strDepartment) Then
                        rlngFKDepartment = .PKDepartment
                        blnIdentified = True
                        Exit For
                    End If
                End With
            Next
        Else
            For lngCounter = 1 To vcolDepartments.Count
                With vcolDepartments.Item(lngCounter)
                    If UCase(.DepartmentName) = UCase(strDepartment) And .FKCompany = vlngFKCompany Then
                        rlngFKDepartment = .PKDepartment
                        blnIdentified = True
                        Exit For
                    End If
                End With
            Next
            ' The fallback result replaces blnIdentified, so the function returns whatever
            ' TorteTecSelectPrimaryKeyNone reports for the "Department" entity.
            If rlngFKDepartment = -1 And ((strDepartment = "") Or InStr(1, UCase(strDepartment), "NONE") > 0) Then
                blnIdentified = gobjRALTAVO.TorteTecSelectPrimaryKeyNone("Department", vlngFKCompany, rlngFKDepartment)
            End If
        End If

        IdentifyDepartmentRecord = blnIdentified

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.IdentifyDepartmentRecord"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

        GoTo Exit_Function

    End Function
    ''' <summary>
    ''' Returns the start date of the period after vintPayPeriod in the company's calendar for the
    ''' frequency stored under vlngFKPayFreq. When vstrPayFrequency falls on the other side
    ''' (weekly-type versus month-type), the period number is converted first. vstrPayFrequency is
    ''' compared only against uppercase literals, so callers must pass it in uppercase.
    ''' </summary>
    Function ReturnEffectiveDate(ByVal vstrPayFrequency As String, _
                                 ByVal vintPayPeriod As Integer, _
                                 ByVal vlngFKPayFreq As Long, _
                                 ByVal lngPKCompany As Long) As Date

        On Error GoTo Err_Trap

        Dim objCompTwoWeeks As clsCompanyTwoWeeks
        Dim objCompFourWeeks As clsCompanyFourWeeks
        Dim objCompMonths As clsCompanyMonths
        Dim objCompWeeks As clsCompanyWeeks
        Dim colLUPayFrequencys As clsLUPayFrequencys
        Dim strLUPayFrequency As String = ""
        Dim blnFound As Boolean = False
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyMonth As clsCompanyMonth
        Dim objCompanyWeek As clsCompanyWeek
        Dim lngMonth As Integer
        Dim msngEffectiveDate As Date

        colLUPayFrequencys = New clsLUPayFrequencys
        ' If the lookup finds nothing, strLUPayFrequency stays empty, neither conversion applies,
        ' and the Select below falls to the monthly calendar in Case Else.
        If gobjRALTAVO.TorteTecSelectEntity("LUPayFrequency", vlngFKPayFreq, colLUPayFrequencys) Then
            strLUPayFrequency = UCase(colLUPayFrequencys.Item(1).PayFrequency)
        End If
        ' A period of 0 is treated as period 1 before any conversion.
        If vintPayPeriod = 0 Then vintPayPeriod = 1

        'Select appropriate days, if import is weekly into monthly or quarterly etc...
        If (strLUPayFrequency = UCase("Weekly") Or strLUPayFrequency = UCase("2-weekly") Or strLUPayFrequency = UCase("4-weekly")) And _
           (vstrPayFrequency = UCase("Monthly") Or vstrPayFrequency = UCase("Quarterly") Or vstrPayFrequency = UCase("Half-Yearly") Or vstrPayFrequency = UCase("Annual")) Then
            ' When the stored frequency is weekly-type and the import is month-type, the week
            ' becomes a month; week 10 gives 3. A week that ReturnMonthFromWeekNo does not list,
            ' such as 55, leaves lngMonth at 0, and the check after the If block turns that into
            ' 1.
            ReturnMonthFromWeekNo(vintPayPeriod, lngMonth)
            vintPayPeriod = lngMonth
        ElseIf (strLUPayFrequency = UCase("Monthly") Or strLUPayFrequency = UCase("Quarterly") Or strLUPayFrequency = UCase("Half-Yearly") Or strLUPayFrequency = UCase("Annual")) And _
           (vstrPayFrequency = UCase("Weekly") Or vstrPayFrequency = UCase("2-weekly") Or vstrPayFrequency = UCase("4-weekly")) Then
            ' When the stored frequency is month-type and the import is weekly-type, each week
            ' range maps one above ReturnMonthFromWeekNo's month, capped at 12. Week 10 gives 4,
            ' and weeks 44 to 52 give 12. Periods above 52 match no case and stay unchanged.
            Select Case vintPayPeriod
                Case 0
                    vintPayPeriod = 0
                Case 1 To 4
                    vintPayPeriod = 2
                Case 5 To 8
                    vintPayPeriod = 3
                Case 9 To 13
                    vintPayPeriod = 4
                Case 14 To 17
                    vintPayPeriod = 5
                Case 18 To 21
                    vintPayPeriod = 6
                Case 22 To 26
                    vintPayPeriod = 7
                Case 27 To 30
                    vintPayPeriod = 8
                Case 31 To 35
                    vintPayPeriod = 9
                Case 36 To 39
                    vintPayPeriod = 10
                Case 40 To 43
                    vintPayPeriod = 11
                Case 44 To 47
                    vintPayPeriod = 12
                Case 48 To 52
                    vintPayPeriod = 12
            End Select
        End If
        ' Catches a 0 left behind by the week-to-month conversion.
        If vintPayPeriod = 0 Then vintPayPeriod = 1

        ' Each branch scans the calendar in collection order and takes the start of the first
        ' period numbered higher than vintPayPeriod, which is the start of the next period;
        ' monthly period 4 gives month 5's start. For the final period (week 53, 2-week 54, 4-week
        ' 56, month 12) nothing is higher, so that period's start plus one day is used instead. If
        ' neither case occurs or the calendar load fails, the default Date value is returned.
        Select Case UCase(strLUPayFrequency)
            Case "WEEKLY"
                objCompWeeks = New clsCompanyWeeks
                If gobjRALTAVO.TorteTecSelectCompanyWeeksForCompany(lngPKCompany, objCompWeeks) Then
                    For Each objCompanyWeek In objCompWeeks.CollectionObj
                        If objCompanyWeek.WeekNumber > vintPayPeriod Then
                            msngEffectiveDate = objCompanyWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyWeek.WeekNumber = 53 And vintPayPeriod = 53 Then
                            msngEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyWeek.WeekStartDate)
                            Exit For
                        End If
                    Next
                End If
            Case "2-WEEKLY"
                If vintPayPeriod = 0 Then vintPayPeriod = 2
                objCompTwoWeeks = New clsCompanyTwoWeeks
                If gobjRALTAVO.TorteTecSelectCompanyTwoWeeksForCompany(lngPKCompany, objCompTwoWeeks) Then
                    For Each objCompanyTwoWeek In objCompTwoWeeks.CollectionObj
                        If objCompanyTwoWeek.WeekNumber > vintPayPeriod Then
                            msngEffectiveDate = objCompanyTwoWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyTwoWeek.WeekNumber = 54 And vintPayPeriod = 54 Then
                            msngEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyTwoWeek.WeekStartDate)
                            Exit For
                        End If
                    Next
                End If
            Case "4-WEEKLY"
                objCompFourWeeks = New clsCompanyFourWeeks
                If gobjRALTAVO.TorteTecSelectCompanyFourWeeksForCompany(lngPKCompany, objCompFourWeeks) Then
                    For Each objCompanyFourWeek In objCompFourWeeks.CollectionObj
                        If objCompanyFourWeek.WeekNumber > vintPayPeriod Then
                            msngEffectiveDate = objCompanyFourWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyFourWeek.WeekNumber = 56 And vintPayPeriod = 56 Then
                            msngEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyFourWeek.WeekStartDate)
                            Exit For
                        End If
                    Next
                End If
            Case Else
                objCompMonths = New clsCompanyMonths
                If gobjRALTAVO.TorteTecSelectCompanyMonthsForCompany(lngPKCompany, objCompMonths) Then
                    For Each objCompanyMonth In objCompMonths.CollectionObj
                        If objCompanyMonth.MonthNumber > vintPayPeriod Then
                            msngEffectiveDate = objCompanyMonth.MonthStartDate
                            Exit For
                        ElseIf objCompanyMonth.MonthNumber = 12 And vintPayPeriod = 12 Then
                            msngEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyMonth.MonthStartDate)
                            Exit For
                        End If
                    Next
                End If
        End Select

        ReturnEffectiveDate = msngEffectiveDate

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.PopEffectivedateCbo"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Maps a tax week to a month in fixed blocks of four or five weeks. It returns True whenever
    ''' no error occurs. Week 0, week 55 and weeks above 56 match no case and leave rlngTaxMonth as
    ''' the caller passed it.
    ''' </summary>
    Function ReturnMonthFromWeekNo(ByVal vlngTxWeek As Integer, _
                                   ByRef rlngTaxMonth As Integer) As Boolean

        '********************************************************************************
        'Description: Convert the Week number to the right month, used only whe import
        '             data is weekly and month is selected, week is going to be transform
        '             to month
        '
        'Parameters: vlngTxWeek - Import Tax week
        '            rlngTaxMonth - Returning Number of month
        '********************************************************************************

        On Error GoTo Err_Trap

        Select Case vlngTxWeek
            Case 1 To 4
                rlngTaxMonth = 1
            Case 5 To 8
                rlngTaxMonth = 2
            Case 9 To 13
                rlngTaxMonth = 3
            Case 14 To 17
                rlngTaxMonth = 4
            Case 18 To 21
                rlngTaxMonth = 5
            Case 22 To 26
                rlngTaxMonth = 6
            Case 27 To 30
                rlngTaxMonth = 7
            Case 31 To 35
                rlngTaxMonth = 8
            Case 36 To 39
                rlngTaxMonth = 9
            Case 40 To 43
                rlngTaxMonth = 10
            Case 44 To 47
                rlngTaxMonth = 11
            ' Weeks 48 to 54 and 56 all fall in month 12, which covers the final-period numbers
            ' that ReturnEffectiveDate checks for in the weekly, 2-weekly and 4-weekly calendars.
            Case 48 To 54, 56
                rlngTaxMonth = 12
        End Select

        ReturnMonthFromWeekNo = True

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.ReturnMonthFromWeekNo"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Looks for an exact, case-insensitive match on the status name and returns True with that
    ''' status's key.
    ''' </summary>
    Public Function IdentifyLUPayrollStatusRecord( _
            ByVal vstrPayrollStatus As String, _
            ByVal vcolLUPayrollStatuss As clsLUPayrollStatuss, _
            ByRef rlngPKLUPayrollStatus As Integer) As Boolean
        '*** identify Payroll Status Record for Given Payroll Status***

        Dim blnFound As Boolean
        Dim lngCounter As Integer

        On Error GoTo Err_Trap

        rlngPKLUPayrollStatus = -1
        For lngCounter = 1 To vcolLUPayrollStatuss.Count
            With vcolLUPayrollStatuss.Item(lngCounter)
                If UCase(.PayrollStatus) = UCase(vstrPayrollStatus) Then
                    rlngPKLUPayrollStatus = .PKLUPayrollStatus
                    blnFound = True
                    Exit For
                End If
            End With
        Next
        ' If there is no match, the key falls back to the first item's key while the result stays
        ' False. With a non-empty collection the key therefore never stays -1, and callers that
        ' ignore the result, as the staff-number lookup does, carry on with that first status.
        If rlngPKLUPayrollStatus = -1 Then
            rlngPKLUPayrollStatus = vcolLUPayrollStatuss.Item(1).PKLUPayrollStatus
            blnFound = False
        End If

        IdentifyLUPayrollStatusRecord = blnFound

Exit_Function:

        Exit Function

Err_Trap:

        With Err
            If UCase(.Source) = "QTAC1516" Then
                .Source = "clsImportFromTempCompany.IdentifyLUPayrollStatusRecord"
            End If
            .Raise(Number:=Err.Number, Source:=.Source, Description:=Err.Description)
        End With
        GoTo Exit_Function

    End Function
End Class
