Option Strict Off
Option Explicit On

Imports NORSAVELDA

Partial Public Class clsImportFromTempCompany

    Public Function SelectDivisionRecordsforCompany(ByRef rcolDivisions As clsDivisions, ByVal vlngFKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        ' The collection is created when Nothing so the lookup always fills a real instance. Being
        ' ByRef, the caller receives that new instance.
        If rcolDivisions Is Nothing Then
            rcolDivisions = New clsDivisions
        End If
        SelectDivisionRecordsforCompany = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngFKCompany, rcolDivisions)

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            ' An error raised under the source NORSAVEL in any case is relabelled with this
            ' method's name so the caller can see where it surfaced. Errors from other sources
            ' keep their source. The number and description always pass through unchanged.
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.SelectDivisionRecordsforCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function SelectLocationRecordsforCompany(ByRef rcolLocations As clsLocations, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        ' The collection is created when Nothing so the lookup always fills a real instance. Being
        ' ByRef, the caller receives that new instance.
        If rcolLocations Is Nothing Then
            rcolLocations = New clsLocations
        End If
        SelectLocationRecordsforCompany = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, rcolLocations)

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.SelectLocationRecordsforCompany"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function IdentifyEmployeeRecordByStaffNo(ByVal vstrStaffNO As String, _
                                                    ByVal vcolEmployeesForCompanys As clsEmployeesForCompanys, _
                                                    ByRef rlngFKEmployee As Integer, _
                                              ByRef rblnLeaver As Boolean) As Boolean
        'INPUT VARIABLES:       vstrStaffNo (i.e. the value to be found)
        '                       vcolEmployeesForCompanys (i.e. the collection to be searched)
        'RETURN VARIABLE:       rlngFKEmployee (the primary key of the record found if found)
        'RETURN VALUE:          True if record found, false otherwise
        'Searches the supplied collection of clsEmployeesForCompanys for a record with the
        'StaffNumber parameter given.
        'Returns the primary key and a boolean value if found, otherwise it returns the constant,
        'indicating that the record was not found

        '****************************************************************************************
        'This function expects the input Staff_No to be formatted to the standard used in the Clients table,
        'AND NOT as in the New_Starters table.  In the Clients table all Staff_Nos are
        '14 characters in length, even those with leading zeroes. The New_Starters table stores the Staff_No
        'without the leading zeroes. For indexing reasons, the Clients table has leading zeroes
        '****************************************************************************************

        On Error GoTo ErrLabel


        Dim n As Integer
        Dim blnFound As Boolean
        Dim strLeadingZeroes As String
        Dim lngLength As Integer
        Dim strTempStaffNO As String
        Dim lngPayrollStatus As Integer
        Dim strTransformedStaffNo As String
        Dim colLUPayrollStatuss As New clsLUPayrollStatuss
        Dim objEmployeesForCompany As clsEmployeesForCompany

        'INITIALISE TO CONSTANTS
        blnFound = False
        rblnLeaver = False
        ' -1 is the not-found marker tested at the end, so no real employee key may be -1.
        rlngFKEmployee = -1

        'TRIM ANY SPACES FROM THE STAFF_NO
        strTempStaffNO = Trim$(vstrStaffNO)

        'SAVE THE TRIMMED STAFF_NO FOR LATER USE
        strTransformedStaffNo = Trim$(vstrStaffNO)

        'STRIP OUT LEADING ZEROES
        Do Until Len(strTempStaffNO) = 0
            If Left(strTempStaffNO, 1) = "0" Then
                strTempStaffNO = Right(strTempStaffNO, Len(strTempStaffNO) - 1)
            Else
                Exit Do
            End If
        Loop

        'GET the ID of the Left primary status type
        Call SelectLUPayrollStatusRecords(colLUPayrollStatuss)
        ' If no status named Left exists, the key of the first status in the collection comes back
        ' instead (see IdentifyLUPayrollStatusRecord). Any employee holding that status is then
        ' treated as a leaver.
        Call IdentifyLUPayrollStatusRecord("Left", colLUPayrollStatuss, lngPayrollStatus)

        'SEARCH FOR THE PASSED IN STAFF_NO, AND EACH COMBINATION THEREOF
        'BY SUCCESSIVELY ADDING LEADING ZEROES
        'I.E. WORK FROM 123 TO 00000000000123 BY RESTORING LEADING ZEROES

        For lngLength = Len(strTempStaffNO) To 14
            With vcolEmployeesForCompanys
                For n = 1 To .Count
                    With .Item(n)
                        ' A record matches on either the zero-stripped number with the current run
                        ' of restored leading zeroes, or the trimmed input exactly as given. The
                        ' stored StaffNo is upper-cased before both comparisons. Example: input "
                        ' 000123 " is stripped to "123", so the passes try "123", "0123", and so
                        ' on up to "00000000000123", which is 14 characters.
                        If (UCase(.StaffNo) = (strLeadingZeroes & UCase(strTempStaffNO)) Or UCase(.StaffNo) = strTransformedStaffNo) Then
                            ' When the match has the Left status, the function returns False but
                            ' still hands back the employee key and sets rblnLeaver. Callers must
                            ' check rblnLeaver, not just the return value, to tell a leaver from a
                            ' staff number that is not found.
                            If .FKLUPayrollStatus = lngPayrollStatus Then
                                rblnLeaver = True
                                blnFound = False
                                rlngFKEmployee = .PKEmployee
                            Else
                                rblnLeaver = False
                                rlngFKEmployee = .PKEmployee
                                blnFound = True
                            End If
                            Exit For '(i.e. exit the For...Next loop)
                        End If
                    End With
                Next
            End With
            ' The Exit For inside the inner loop only ends the scan of the collection. This test
            ' stops the outer loop too, so the first, shortest zero-padded match wins.
            If rblnLeaver Or blnFound Then
                Exit For '(i.e. exit the For...Next loop)
            Else
                strLeadingZeroes = strLeadingZeroes & "0"
            End If
        Next

        ' This only forces False when nothing matched. A leaver keeps its key with False.
        If rlngFKEmployee = -1 Then
            blnFound = False
        End If

TidyUpAndExit:
        IdentifyEmployeeRecordByStaffNo = blnFound
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.IdentifyEmployeeRecordByStaffNo"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function IdentifyDivisionRecord(ByVal vstrDivision As String, _
                                        ByVal vcoldivisions As clsDivisions, _
                                     ByRef rlngFKdivision As Integer, _
                                  Optional ByVal vlngFKCompany As Integer = 0) As Boolean
        'INPUT VARIABLES:       vstrdivision (i.e. the value to be found)
        '                       vcoldivisions (i.e. the collection to be searched)
        'RETURN VARIABLE:       rlngFKdivision (the primary key of the record found if found)
        'RETURN VALUE:          True if record found, false otherwise
        'Searches the supplied collection of clsdivisions for a record with the division name given.
        'Returns the primary key and a boolean value if found, otherwise it returns the constant,
        'indicating that the record was not found

        On Error GoTo ErrLabel

        Dim idxdivisions As Integer
        Dim colTempdivisions As clsDivisions
        Dim objdivision As clsDivision
        Dim objTempDivision As clsDivision
        Dim blnFound As Boolean
        Dim strTempdivision As String

        blnFound = False
        ' -1 stays in place when nothing is found, unless the "none" fallback supplies a key.
        rlngFKdivision = -1

        strTempdivision = Trim$(vstrDivision)

        ' With no company (0), the first division in collection order whose name matches wins,
        ' whatever company it belongs to. Names compare case-insensitively after trimming the
        ' input only.
        If vlngFKCompany = 0 Then

            With vcoldivisions
                For idxdivisions = 1 To .Count
                    objdivision = .Item(idxdivisions)
                    If UCase(objdivision.DivisionName) = UCase(strTempdivision) Then
                        rlngFKdivision = objdivision.PKDivision
                        blnFound = True
                        Exit For
                    End If
                    objdivision = Nothing
                Next idxdivisions
            End With

        Else

            With vcoldivisions
                For idxdivisions = 1 To .Count
                    objTempDivision = .Item(idxdivisions)
                    ' Both the name and the company must match, so equal names in other companies
                    ' are passed over.
                    If UCase(objTempDivision.DivisionName) = UCase(strTempdivision) And objTempDivision.FKCompany = vlngFKCompany Then
                        rlngFKdivision = objTempDivision.PKDivision
                        blnFound = True
                        Exit For
                    End If
                    objTempDivision = Nothing
                Next idxdivisions
            End With

            ' The fallback runs only when a company is given and no named match was found. A blank
            ' name, or any name containing NONE in any case (for example "None" or "n/a - none"),
            ' takes the company's "none" key. Its result becomes the return value.
            If rlngFKdivision = -1 And (strTempdivision = "" Or InStr(1, UCase(strTempdivision), "NONE", vbBinaryCompare) > 0) Then
                blnFound = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Division", vlngFKCompany, rlngFKdivision)
            End If

        End If

TidyUpAndExit:
        IdentifyDivisionRecord = blnFound
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.IdentifyDivisionRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function IdentifyLocationRecord(ByVal vstrLocation As String, _
                                        ByVal vcolLocations As clsLocations, _
                                     ByRef rlngFKLocation As Integer, _
                                  Optional ByVal vlngFKCompany As Integer = 0) As Boolean
        'INPUT VARIABLES:       vstrLocation (i.e. the value to be found)
        '                       vcolLocations (i.e. the collection to be searched)
        'RETURN VARIABLE:       rlngFKLocation (the primary key of the record found if found)
        'RETURN VALUE:          True if record found, false otherwise
        'Searches the supplied collection of clsLocations for a record with the location name given.
        'Returns the primary key and a boolean value if found, otherwise it returns the constant,
        'indicating that the record was not found

        On Error GoTo ErrLabel

        Dim idxLocations As Integer
        Dim colTempLocations As clsLocations
        Dim objLocation As clsLocation
        Dim objTempLocation As clsLocation
        Dim blnFound As Boolean
        Dim strTempLocation As String

        blnFound = False
        rlngFKLocation = -1

        strTempLocation = Trim$(vstrLocation)

        ' With no company (0), the first location in collection order whose name matches wins,
        ' whatever company it belongs to. Names compare case-insensitively after trimming the
        ' input only.
        If vlngFKCompany = 0 Then

            With vcolLocations
                For idxLocations = 1 To .Count
                    objLocation = .Item(idxLocations)
                    If UCase(objLocation.LocationName) = UCase(strTempLocation) Then
                        rlngFKLocation = objLocation.PKLocation
                        blnFound = True
                        Exit For
                    End If
                    objLocation = Nothing
                Next idxLocations
            End With

        Else

            With vcolLocations
                For idxLocations = 1 To .Count
                    objTempLocation = .Item(idxLocations)
                    ' Both the name and the company must match, so equal names in other companies
                    ' are passed over.
                    If UCase(objTempLocation.LocationName) = UCase(strTempLocation) And objTempLocation.FKCompany = vlngFKCompany Then
                        rlngFKLocation = objTempLocation.PKLocation
                        blnFound = True
                        Exit For
                    End If
                    objTempLocation = Nothing
                Next idxLocations
            End With

            ' The fallback runs only when a company is given and no named match was found. A blank
            ' name, or any name containing NONE in any case, takes the company's "none" location
            ' key. Its result becomes the return value.
            If rlngFKLocation = -1 And (strTempLocation = "" Or InStr(1, UCase(strTempLocation), "NONE", vbBinaryCompare) > 0) Then
                blnFound = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Location", vlngFKCompany, rlngFKLocation)
            End If

        End If

TidyUpAndExit:
        IdentifyLocationRecord = blnFound
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.IdentifyLocationRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function IdentifyDepartmentRecord(ByVal vstrDepartment As String, _
                                        ByVal vcolDepartments As clsDepartments, _
                                     ByRef rlngFKDepartment As Integer, _
                                  Optional ByVal vlngFKCompany As Integer = 0) As Boolean
        'INPUT VARIABLES:       vstrDepartment (i.e. the value to be found)
        '                       vcolDepartments (i.e. the collection to be searched)
        'RETURN VARIABLE:       rlngFKDepartment (the primary key of the record found if found)
        'RETURN VALUE:          True if record found, false otherwise
        'Searches the supplied collection of clsDepartments for a record with the department name given.
        'Returns the primary key and a boolean value if found, otherwise it returns the constant,
        'indicating that the record was not found

        On Error GoTo ErrLabel

        Dim idxDepartments As Integer
        Dim colTempDepartments As clsDepartments
        Dim objDepartment As clsDepartment
        Dim objTempDepartment As clsDepartment
        Dim blnFound As Boolean
        Dim strTempDepartment As String

        blnFound = False
        rlngFKDepartment = -1

        strTempDepartment = Trim$(vstrDepartment)

        ' With no company (0), the first department in collection order whose name matches wins,
        ' whatever company it belongs to. Names compare case-insensitively after trimming the
        ' input only.
        If vlngFKCompany = 0 Then

            With vcolDepartments
                For idxDepartments = 1 To .Count
                    objDepartment = .Item(idxDepartments)
                    If UCase(objDepartment.DepartmentName) = UCase(strTempDepartment) Then
                        rlngFKDepartment = objDepartment.PKDepartment
                        blnFound = True
                        Exit For
                    End If
                    objDepartment = Nothing
                Next idxDepartments
            End With

        Else

            With vcolDepartments
                For idxDepartments = 1 To .Count
                    objTempDepartment = .Item(idxDepartments)
                    ' Both the name and the company must match, so equal names in other companies
                    ' are passed over.
                    If UCase(objTempDepartment.DepartmentName) = UCase(strTempDepartment) And objTempDepartment.FKCompany = vlngFKCompany Then
                        rlngFKDepartment = objTempDepartment.PKDepartment
                        blnFound = True
                        Exit For
                    End If
                    objTempDepartment = Nothing
                Next idxDepartments
            End With

            ' The fallback runs only when a company is given and no named match was found. A blank
            ' name, or any name containing NONE in any case, takes the company's "none" department
            ' key. Its result becomes the return value.
            If rlngFKDepartment = -1 And (strTempDepartment = "" Or InStr(1, UCase(strTempDepartment), "NONE", vbBinaryCompare) > 0) Then
                blnFound = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", vlngFKCompany, rlngFKDepartment)
            End If

        End If

TidyUpAndExit:
        IdentifyDepartmentRecord = blnFound
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.IdentifyDepartmentRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    '**************************************************************************************************
    'CODE TO SUPPORT TAX CODE INFORMATION IMPORTATION - START
    '**************************************************************************************************
    '**************************************************************************************************
    Public Function ReturnEffectiveDate(ByVal vstrPayFrequency As String, _
                                        ByVal vintPayPeriod As Integer, _
                                        ByVal vlngFKPayFreq As Long, _
                                        ByVal lngPKCompany As Long) As Date
        'THIS FUNCTION TAKES A PAY PERIOD NUMBER, IN CONJUNCTION WITH THE PAY FREQUENCY
        'FOR AN EMPLOYEE AND RETURNS A MONTH AS DEFINED BY THE BUSINESS RULES IN THE
        'DOCUMENT: "EMPLOYEE TAX CODE HISTORY INFORMATION OCT 2004".
        'SPECIFICALLY THIS SECTION: "Processing 2 Prior year taxcode Information"
        'WHERE THE Effective Date from which a Tax Code should be addressed to a new starter,
        'is based on the Pay Frequency and Pay_Period as follows:


        'In the first section of code a month number is being returned.
        'In the second section, the month has to be converted into the pay period
        'for that month, based on the pay frequency for the company or employee

        'WEEKLY 2-Weekly 4-Weekly AND PERIOD
        'Months
        'Months
        '1            1                      1-4
        '2            2                      5-8
        '3            3                      9-13
        '4            4                      14-17
        '5            5                      18-21
        '6            6                      22-26
        '7            7                      27-30
        '8            8                      31-35
        '9            9                      36-39
        '10            10                      40-43
        '11            11                          44-47
        '12            12                      48-52
        '13            12                      53
        'New_start_Pay_Period value to be imported = value of Month number where each Month contains more
        'than 1 Pay period
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim datEffectiveDate As Date
        Dim objCompanyTwoWeeks As clsCompanyTwoWeeks
        Dim objCompanyFourWeeks As clsCompanyFourWeeks
        Dim objCompanyMonths As clsCompanyMonths
        Dim objCompanyWeeks As clsCompanyWeeks
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objCompanyTwoWeek As clsCompanyTwoWeek
        Dim objCompanyFourWeek As clsCompanyFourWeek
        Dim objCompanyMonth As clsCompanyMonth
        Dim objCompanyWeek As clsCompanyWeek
        Dim lngTaxMonth As Integer
        Dim strPayfrequency As String

        '=================================Start Identify 1st Day of Pay Period Processing=================================

        strPayfrequency = ""

        'GET THE TERM OF THIS COMPANY'S TAX MONTH (OR SET TO CALENDAR IF NULL)
        blnOK = False
        objLUPayFrequencys = New clsLUPayFrequencys

        ' The frequency that picks the period table comes from vlngFKPayFreq, not from
        ' vstrPayFrequency. If the lookup fails, strPayfrequency stays "" and the monthly table is
        ' used.
        blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKPayFreq, objLUPayFrequencys)
        If blnOK Then
            strPayfrequency = UCase(objLUPayFrequencys.Item(1).PayFrequency)
        End If

        ' A period of 0 is treated as 1, so the earliest date that can come back is the start of
        ' period 2.
        If vintPayPeriod = 0 Then
            vintPayPeriod = 1
        End If

        '========================Start Determine Secondary Pay Period Processing========================

        'Determines the pay period depending
        'on the pay frequency of the employee and it's predecessor

        If (strPayfrequency = UCase("Weekly") Or strPayfrequency = UCase("2-weekly") Or strPayfrequency = UCase("4-weekly")) And _
           (vstrPayFrequency = UCase("Monthly") Or vstrPayFrequency = UCase("Quarterly") Or vstrPayFrequency = UCase("Half-Yearly") Or vstrPayFrequency = UCase("Annual")) Then

            'convert the pay period number (in weeks) for the employee into a month 
            Call ReturnMonthFromWeekNo(vintPayPeriod, lngTaxMonth)
            vintPayPeriod = lngTaxMonth

        ElseIf (strPayfrequency = UCase("Monthly") Or strPayfrequency = UCase("Quarterly") Or strPayfrequency = UCase("Half-Yearly") Or strPayfrequency = UCase("Annual")) And _
               (vstrPayFrequency = UCase("Weekly") Or vstrPayFrequency = UCase("2-weekly") Or vstrPayFrequency = UCase("4-weekly")) Then

            'in this scenario, the pay period of the predecessor will be either weekly, 2-weekly, or 4-Weekly and will be in terms of weekly, while
            'the employee has a monthly, quarterly (didn't work), or annual frequency.  Determination of the month from an employees weekly pay period:

            'The idea here is to ascertain the week number when the pay period changes, and then to use the same pay period number
            'as that used by the employee at the time of leaving when he starts, since this would be the one recorded on the Evvarex
            'system at the time.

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

        '========================End Determine Secondary Pay Period Processing========================

        If vintPayPeriod = 0 Then
            vintPayPeriod = 1
        End If

        Select Case UCase(strPayfrequency)
            Case "WEEKLY"

                objCompanyWeeks = New clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(lngPKCompany, objCompanyWeeks) Then
                    For Each objCompanyWeek In objCompanyWeeks.CollectionObj

                        ' The tax code takes effect from the start of the first period in the
                        ' collection numbered above the given one, so it applies from the next
                        ' period. Example: weekly period 10 gives the start date of the first
                        ' listed week numbered above 10. The collection must be in ascending week
                        ' order for that to be week 11.
                        If objCompanyWeek.WeekNumber > vintPayPeriod Then
                            datEffectiveDate = objCompanyWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyWeek.WeekNumber = 53 And vintPayPeriod = 53 Then
                            datEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyWeek.WeekStartDate)
                            Exit For
                        End If
                    Next objCompanyWeek

                End If

            Case "2-WEEKLY"

                If vintPayPeriod = 0 Then
                    vintPayPeriod = 2
                End If


                objCompanyTwoWeeks = New clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(lngPKCompany, objCompanyTwoWeeks) Then
                    For Each objCompanyTwoWeek In objCompanyTwoWeeks.CollectionObj

                        If objCompanyTwoWeek.WeekNumber > vintPayPeriod Then
                            datEffectiveDate = objCompanyTwoWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyTwoWeek.WeekNumber = 54 And vintPayPeriod = 54 Then
                            datEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyTwoWeek.WeekStartDate)
                            Exit For
                        End If
                    Next objCompanyTwoWeek
                End If

            Case "4-WEEKLY"

                objCompanyFourWeeks = New clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(lngPKCompany, objCompanyFourWeeks) Then
                    For Each objCompanyFourWeek In objCompanyFourWeeks.CollectionObj

                        If objCompanyFourWeek.WeekNumber > vintPayPeriod Then
                            datEffectiveDate = objCompanyFourWeek.WeekStartDate
                            Exit For
                        ElseIf objCompanyFourWeek.WeekNumber = 56 And vintPayPeriod = 56 Then
                            datEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyFourWeek.WeekStartDate)
                            Exit For
                        End If
                    Next objCompanyFourWeek
                End If

            ' Any frequency other than the three weekly kinds uses the company's months. This
            ' includes Monthly, Quarterly, Half-Yearly and Annual, and an empty name left by a
            ' failed lookup.
            Case Else

                objCompanyMonths = New clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(lngPKCompany, objCompanyMonths) Then
                    For Each objCompanyMonth In objCompanyMonths.CollectionObj

                        If objCompanyMonth.MonthNumber > vintPayPeriod Then
                            datEffectiveDate = objCompanyMonth.MonthStartDate
                            Exit For
                        ElseIf objCompanyMonth.MonthNumber = 12 And vintPayPeriod = 12 Then
                            datEffectiveDate = DateAdd(DateInterval.Day, 1, objCompanyMonth.MonthStartDate)
                            Exit For
                        End If
                    Next objCompanyMonth

                End If
        End Select
        '=================================End Identify 1st Day of Pay Period Processing=================================

        ' If no period matches, or the company's period lookup returns False, this is the Date
        ' default, 1 January 0001.
        ReturnEffectiveDate = datEffectiveDate

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.PopEffectivedateCbo"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function ReturnMonthFromWeekNo(ByVal vlngTxWeek As Integer, ByRef rlngTaxMonth As Integer) As Boolean
        'Converts the week number as returned from a TorteTec file (the week date is 5th of April Bias)
        'to a calendar month number
        On Error GoTo ErrLabel

        ' Weeks fall into months in runs of four, with a fifth week in months 3, 6, 8 and 12.
        ' Example: week 13 gives month 3 and week 14 gives month 4.
        Select Case vlngTxWeek
            Case 1, 2, 3, 4
                rlngTaxMonth = 1
            Case 5, 6, 7, 8
                rlngTaxMonth = 2
            Case 9, 10, 11, 12, 13
                rlngTaxMonth = 3
            Case 14, 15, 16, 17
                rlngTaxMonth = 4
            Case 18, 19, 20, 21
                rlngTaxMonth = 5
            Case 22, 23, 24, 25, 26
                rlngTaxMonth = 6
            Case 27, 28, 29, 30
                rlngTaxMonth = 7
            Case 31, 32, 33, 34, 35
                rlngTaxMonth = 8
            Case 36, 37, 38, 39
                rlngTaxMonth = 9
            Case 40, 41, 42, 43
                rlngTaxMonth = 10
            Case 44, 45, 46, 47
                rlngTaxMonth = 11
            ' The last month also takes the extra periods 53, 54 and 56 used by the weekly tables.
            Case 48, 49, 50, 51, 52, 53, 54, 56
                rlngTaxMonth = 12
        End Select

TidyUpAndExit:
        ' This is always True when no error is raised. A week number not listed, such as 0, leaves
        ' rlngTaxMonth unchanged.
        ReturnMonthFromWeekNo = True
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.ReturnMonthFromWeekNo"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    Public Function IdentifyLUPayrollStatusRecord(ByVal vstrPayrollStatus As String, _
                               ByVal vcolLUPayrollStatuss As clsLUPayrollStatuss, _
                               ByRef rlngPKLUPayrollStatus As Integer) As Boolean
        'INPUT VARIABLES:       vstrPayrollStatus (i.e. the value to be found)
        '                       vcolLUPayrollStatuss (i.e. the collection to be searched)
        'RETURN VARIABLE:       rlngPKLUPayrollStatus (the primary key of the record found if found)
        'RETURN VALUE:          True if record found, false otherwise
        'Searches the supplied collection of clsLUPayrollStatuss for a record with the PayrollStatus parameter given.
        'Returns the primary key and a boolean value if found, otherwise it returns the primary key
        'of the first item in the collection

        On Error GoTo ErrLabel

        'Initialise to unset
        rlngPKLUPayrollStatus = -1

        Dim lngIdx As Integer
        Dim blnFound As Boolean

        'Loop
        'through
        'the
        'collection
        With vcolLUPayrollStatuss
            For lngIdx = 1 To .Count
                With .Item(lngIdx)
                    ' The status name is compared case-insensitively without trimming.
                    If UCase(.PayrollStatus) = UCase(vstrPayrollStatus) Then
                        rlngPKLUPayrollStatus = .PKLUPayrollStatus
                        blnFound = True
                        Exit For
                    End If
                End With
            Next lngIdx
        End With

        ' Here -1 means no name matched. In that case the key of the first item comes back with
        ' False, so the key is always set when the collection has items.
        If rlngPKLUPayrollStatus = -1 Then
            'Return the first item in the collection, assumed to be Live or Active
            rlngPKLUPayrollStatus = vcolLUPayrollStatuss.Item(1).PKLUPayrollStatus
            blnFound = False
        End If

TidyUpAndExit:
        IdentifyLUPayrollStatusRecord = blnFound
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.IdentifyLUPayrollStatusRecord"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function


    '**************************************************************************************************
    'CODE TO SUPPORT TAX CODE INFORMATION IMPORTATION - FINISH
    '**************************************************************************************************

    Public Function ReturnPayMethodFromEnum(ByRef rstrPayMethod As String, ByVal vlngPayMethod As Integer) As Boolean

        'The PayMethods are numeric values on the Tortetec system as follows
        Const PAYMETHOD_CASH = 1
        Const PAYMETHOD_CHEQUE = 2
        Const PAYMETHOD_GIRO = 3
        Const PAYMETHOD_BOBS = 4
        Const PAYMETHOD_AUTOPAY = 5
        Const PAYMETHOD_BACS = 6
        Const PAYMETHOD_FAXPAY = 7
        Const PAYMETHOD_TELEPAY = 8
        Const PAYMETHOD_PAYFLOW = 9
        Const PAYMETHOD_NONE = 10

        On Error GoTo ErrLabel

        ' The default is True. Only a code outside 1 to 10 returns False with an empty name.
        ReturnPayMethodFromEnum = True

        Select Case vlngPayMethod
            Case PAYMETHOD_CASH
                rstrPayMethod = "Cash"
            Case PAYMETHOD_CHEQUE
                rstrPayMethod = "Cheque"
            Case PAYMETHOD_GIRO
                rstrPayMethod = "Giro"
            Case PAYMETHOD_BOBS
                rstrPayMethod = "BOBS"
            Case PAYMETHOD_AUTOPAY
                rstrPayMethod = "Autopay"
            Case PAYMETHOD_BACS
                rstrPayMethod = "BACS"
            Case PAYMETHOD_FAXPAY
                rstrPayMethod = "Faxpay"
            Case PAYMETHOD_TELEPAY
                rstrPayMethod = "Telepay"
            Case PAYMETHOD_PAYFLOW
                rstrPayMethod = "Pay Flow"
            Case PAYMETHOD_NONE
                rstrPayMethod = "N/A"
            ' Unknown codes give "", not "N/A". "N/A" is kept for code 10.
            Case Else
                rstrPayMethod = ""
                ReturnPayMethodFromEnum = False
        End Select

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then 'Then the error was raised from a function in the DLL
                .Source = "clsImportFromTempCompany.ReturnPayMethodFromEnum"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
