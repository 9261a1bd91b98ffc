' Writes imported records into the target store through the shared gobjVELRERIX object, with one
' function per entity kind that returns True on success. Most functions follow the same path. They
' insert the caller's object with TorteTecInsertEntity and log the outcome with WriteToFile. On
' success they read the latest row of that entity back with TorteTecSelectEntityLatest and copy
' its primary key onto the ByRef argument, so the caller's object ends up holding the new key. The
' month, week, two-week, four-week and standard GL inserts skip the key read-back, and
' InsertEOYTotals builds its own twelve month rows. Every function passes errors on to its caller
' by re-raising them, relabelling the source with its own name when the source is still the
' application title.
Option Strict Off
Option Explicit On
Partial Module modTarget

    ''' <summary>
    ''' Inserts a company and, on success, fills robjCompany.PKCompany from the newest Company row;
    ''' returns False if either the insert or the key lookup fails, so a False result can still mean
    ''' the row was written.
    ''' </summary>
    Function InsertCompanyRecord(ByRef robjCompany As VELRERIX.clsCompany) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colCompany As VELRERIX.clsCompanys

        ' The entity name here is repeated in the select below; both must name the same entity or
        ' the key copied back belongs to a different kind of record.
        blnInserted = gobjVELRERIX.TorteTecInsertEntity("Company", robjCompany)

        ' The log records only the insert outcome, before the key lookup, with the company name in
        ' brackets, e.g. "[Head Office]".
        WriteToFile("Insert Company", blnInserted, "[" & robjCompany.CompanyName & "]")

        If blnInserted = True Then

            colCompany = New VELRERIX.clsCompanys
            ' The key copied below is the new record's key only if no other Company insert lands
            ' between these two calls; blnInserted now carries the select result rather than the
            ' insert result.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("Company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colCompany)

            If blnInserted = True Then
                'Pick up the primary key
                robjCompany.PKCompany = colCompany(1).PKCompany
                ' Only the key of item 1 is needed, so the collection is emptied and released
                ' straight after.
                colCompany.Clear()
            End If

            colCompany = Nothing

        End If

        InsertCompanyRecord = blnInserted

        Exit Function
ErrLabel:

        With Err()
            ' Only errors whose Source is still the application title (compared
            ' case-insensitively) are relabelled with this function's name; errors carrying any
            ' other source keep it.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertCompanyRecord"
            End If
            ' Raising again with the same number and description sends the error on to the caller,
            ' so failures reach it as errors rather than as a False result.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same insert, log and key read-back as InsertCompanyRecord, filling PKDepartment and logging
    ''' the department name.
    ''' </summary>
    Function InsertDepartmentRecord(ByRef robjDepartment As VELRERIX.clsDepartment) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colDepartment As VELRERIX.clsDepartments

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("Department", robjDepartment)

        WriteToFile("Insert Department", blnInserted, "[" & robjDepartment.DepartmentName & "]")

        If blnInserted = True Then

            colDepartment = New VELRERIX.clsDepartments
            ' Relies on the newest Department row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("Department", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colDepartment)

            If blnInserted = True Then
                'Pick up the primary key
                robjDepartment.PKDepartment = colDepartment(1).PKDepartment
                colDepartment.Clear()
            End If

            colDepartment = Nothing

        End If

        InsertDepartmentRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertDepartmentRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern for locations: the log shows the location name and PKLocation is filled from
    ''' the newest Location row.
    ''' </summary>
    Function InsertLocationRecord(ByRef robjLocation As VELRERIX.clsLocation) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colLocation As VELRERIX.clsLocations

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("Location", robjLocation)

        WriteToFile("Insert Location", blnInserted, "[" & robjLocation.LocationName & "]")

        If blnInserted = True Then

            colLocation = New VELRERIX.clsLocations
            ' Relies on the newest Location row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("Location", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colLocation)

            If blnInserted = True Then
                'Pick up the primary key
                robjLocation.PKLocation = colLocation(1).PKLocation
                colLocation.Clear()
            End If

            colLocation = Nothing

        End If

        InsertLocationRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertLocationRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern for users, filling PKUser; the supervisor flag only changes the log line.
    ''' </summary>
    Function InsertUserRecord(ByRef robjUser As VELRERIX.clsUser) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colUser As VELRERIX.clsUsers
        Dim strIsSupervisor As String

        ' A supervisor named "Admin" logs "[Admin] [Supervisor]", any other user just "[Admin]".
        If robjUser.Supervisor = True Then
            strIsSupervisor = " [Supervisor]"
        Else
            strIsSupervisor = ""
        End If

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("User", robjUser)

        WriteToFile("Insert User", blnInserted, "[" & robjUser.UserName & "]" & strIsSupervisor)

        If blnInserted = True Then

            colUser = New VELRERIX.clsUsers
            ' Relies on the newest User row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colUser)

            If blnInserted = True Then
                'Pick up the primary key
                robjUser.PKUser = colUser(1).PKUser
                colUser.Clear()
            End If

            colUser = Nothing

        End If

        InsertUserRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertUserRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern for a user-to-company link row, filling PKUserCompany.
    ''' </summary>
    Function InsertUserCompanyRecord(ByRef robjUserCompany As VELRERIX.clsUserCompany) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colUserCompany As VELRERIX.clsUserCompanys

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("UserCompany", robjUserCompany)

        ' FKUser and FKCompany are logged under PKUser and PKCompany labels, e.g. "[PKUser 5]
        ' [PKCompany 2]".
        WriteToFile("Insert UserCompany", blnInserted, "[PKUser " & robjUserCompany.FKUser & "] [PKCompany " & robjUserCompany.FKCompany & "]")

        If blnInserted = True Then

            colUserCompany = New VELRERIX.clsUserCompanys
            ' Relies on the newest UserCompany row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("UserCompany", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colUserCompany)

            If blnInserted = True Then
                'Pick up the primary key
                robjUserCompany.PKUserCompany = colUserCompany(1).PKUserCompany
                colUserCompany.Clear()
            End If

            colUserCompany = Nothing

        End If

        InsertUserCompanyRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertUserCompanyRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern for a user-to-employee link row, filling PKUserEmployee; the log shows FKUser
    ''' and FKEmployee, e.g. "[PKUser 5] [PKEmployee 40]".
    ''' </summary>
    Function InsertUserEmployeeRecord(ByRef robjUserEmployee As VELRERIX.clsUserEmployee) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colUserEmployee As VELRERIX.clsUserEmployees

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("UserEmployee", robjUserEmployee)

        WriteToFile("Insert UserEmployee", blnInserted, "[PKUser " & robjUserEmployee.FKUser & "] [PKEmployee " & robjUserEmployee.FKEmployee & "]")

        If blnInserted = True Then

            colUserEmployee = New VELRERIX.clsUserEmployees
            ' Relies on the newest UserEmployee row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("UserEmployee", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colUserEmployee)

            If blnInserted = True Then
                'Pick up the primary key
                robjUserEmployee.PKUserEmployee = colUserEmployee(1).PKUserEmployee
                colUserEmployee.Clear()
            End If

            colUserEmployee = Nothing

        End If

        InsertUserEmployeeRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertUserEmployeeRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts and logs only; no key is read back, so robjCompanyMonth keeps the key it came in
    ''' with although it is passed ByRef.
    ''' </summary>
    Function InsertCompanyMonthRecord(ByRef robjCompanyMonth As VELRERIX.clsCompanyMonth) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("CompanyMonth", robjCompanyMonth)

        ' Month 3 logs as "[3]".
        WriteToFile("Insert CompanyMonth", blnInserted, "[" & robjCompanyMonth.MonthNumber & "]")

        InsertCompanyMonthRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertCompanyMonthRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Insert-and-log only, like InsertCompanyMonthRecord, with the week number as log detail.
    ''' </summary>
    Function InsertCompanyWeekRecord(ByRef robjCompanyWeek As VELRERIX.clsCompanyWeek) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("CompanyWeek", robjCompanyWeek)

        WriteToFile("Insert CompanyWeek", blnInserted, "[" & robjCompanyWeek.WeekNumber & "]")

        InsertCompanyWeekRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertCompanyWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Insert-and-log only; the log shows WeekNumber of the two-week record.
    ''' </summary>
    Function InsertCompanyTwoWeekRecord(ByRef robjCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("CompanyTwoWeek", robjCompanyTwoWeek)

        WriteToFile("Insert CompanyTwoWeek", blnInserted, "[" & robjCompanyTwoWeek.WeekNumber & "]")

        InsertCompanyTwoWeekRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertCompanyTwoWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Creates one EOYTotal row for each month 1 to 12 of the given company; these inserts are not
    ''' logged and no keys are read back.
    ''' </summary>
    Function InsertEOYTotals(ByVal vlngFKCompany As Integer) As Boolean

        On Error GoTo ErrLabel
        Dim intI As Integer
        Dim objEOYTotal As VELRERIX.clsEOYTotal
        Dim blnInserted As Boolean

        ' Seeded True so the And in the loop acts as an all-succeeded accumulator.
        blnInserted = True

        'Insert EOY totals
        For intI = 1 To 12
            ' A fresh object each month gives every insert its own instance. Because VB's And does
            ' not short-circuit, the insert still runs for later months after one fails: a failure
            ' at month 4 still attempts months 5 to 12, and the function returns False.
            objEOYTotal = New VELRERIX.clsEOYTotal

            With objEOYTotal
                .PKEOYTotal = -1
                .FKCompany = vlngFKCompany
                .MonthNumber = intI
            End With

            ' blnInserted stays False once any month fails, so the function returns True only
            ' when all twelve inserts succeed.
            blnInserted = gobjVELRERIX.TorteTecInsertEntity("EOYTotal", objEOYTotal) And blnInserted

        Next intI

        ' Releases only the object from month 12; the earlier ones were dropped on reassignment.
        objEOYTotal = Nothing

        ' True only if all twelve inserts succeeded.
        InsertEOYTotals = blnInserted

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertEOYTotals"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Insert-and-log only; the log shows WeekNumber of the four-week record.
    ''' </summary>
    Function InsertCompanyFourWeekRecord(ByRef robjCompanyFourWeek As VELRERIX.clsCompanyFourWeek) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("CompanyFourWeek", robjCompanyFourWeek)

        WriteToFile("Insert CompanyFourWeek", blnInserted, "[" & robjCompanyFourWeek.WeekNumber & "]")

        InsertCompanyFourWeekRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertCompanyFourWeekRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Insert-and-log only, with no key read back.
    ''' </summary>
    Function InsertCompanyStandardGLRecord(ByRef robjCompanyStandardGL As VELRERIX.clsCompanyStandardGL) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("CompanyStandardGL", robjCompanyStandardGL)

        ' The log line carries no detail for this entity, only the action and its outcome.
        WriteToFile("Insert CompanyStandardGL", blnInserted, "")

        InsertCompanyStandardGLRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertCompanyStandardGLRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same key read-back pattern for general ledger accounts, filling PKGeneralLedger; the log
    ''' shows the GL code in brackets.
    ''' </summary>
    Function InsertGLRecord(ByRef robjGeneralLedger As VELRERIX.clsGeneralLedger) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colGeneralLedger As VELRERIX.clsGeneralLedgers

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("GeneralLedger", robjGeneralLedger)

        WriteToFile("Insert GeneralLedger", blnInserted, "[" & robjGeneralLedger.GLCode & "]")

        If blnInserted = True Then

            colGeneralLedger = New VELRERIX.clsGeneralLedgers
            ' Relies on the newest GeneralLedger row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("GeneralLedger", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colGeneralLedger)

            If blnInserted = True Then
                'Pick up the primary key
                robjGeneralLedger.PKGeneralLedger = colGeneralLedger(1).PKGeneralLedger
                colGeneralLedger.Clear()
            End If

            colGeneralLedger = Nothing

        End If

        InsertGLRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertGLRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same key read-back pattern for additions and deductions, filling PKAdditionDeduction.
    ''' </summary>
    Function InsertAddDedRecord(ByRef robjAdditionDeduction As VELRERIX.clsAdditionDeduction) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colAdditionDeduction As VELRERIX.clsAdditionDeductions

        Dim strAddDedType As String

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("AdditionDeduction", robjAdditionDeduction)

        ' The log detail joins the description and the kind with no space, e.g.
        ' "[Overtime(Addition)]" or "[Loan(Deduction)]".
        strAddDedType = "[" & robjAdditionDeduction.Description

        ' Any value other than True for Addition is logged as a deduction.
        If robjAdditionDeduction.Addition = True Then
            strAddDedType = strAddDedType & "(Addition)"
        Else
            strAddDedType = strAddDedType & "(Deduction)"
        End If

        strAddDedType = strAddDedType & "]"

        WriteToFile("Insert AdditionDeduction", blnInserted, strAddDedType)

        If blnInserted = True Then

            colAdditionDeduction = New VELRERIX.clsAdditionDeductions
            ' Relies on the newest AdditionDeduction row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("AdditionDeduction", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colAdditionDeduction)

            If blnInserted = True Then
                'Pick up the primary key
                robjAdditionDeduction.PKAdditionDeduction = colAdditionDeduction(1).PKAdditionDeduction
                colAdditionDeduction.Clear()
            End If

            colAdditionDeduction = Nothing

        End If

        InsertAddDedRecord = blnInserted

        Exit Function
ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertAddDedRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same key read-back pattern for pension funds, filling PKPensionFund; the log shows the fund
    ''' name in brackets.
    ''' </summary>
    Function InsertPensionFundRecord(ByRef robjPensionFund As VELRERIX.clsPensionFund) As Boolean

        On Error GoTo ErrLabel

        Dim blnInserted As Boolean
        Dim colPensionFund As VELRERIX.clsPensionFunds
        Dim strLogout As String

        blnInserted = gobjVELRERIX.TorteTecInsertEntity("PensionFund", robjPensionFund)

        strLogout = "[" & robjPensionFund.PensionFundName & "]"

        WriteToFile("Insert PensionFund", blnInserted, strLogout)

        If blnInserted = True Then

            colPensionFund = New VELRERIX.clsPensionFunds
            ' Relies on the newest PensionFund row being the one just inserted.
            blnInserted = gobjVELRERIX.TorteTecSelectEntityLatest("PensionFund", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.gintALLFIELDS, colPensionFund)

            If blnInserted = True Then
                'Pick up the primary key
                robjPensionFund.PKPensionFund = colPensionFund(1).PKPensionFund
                colPensionFund.Clear()
            End If

            colPensionFund = Nothing

        End If

        InsertPensionFundRecord = blnInserted

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertPensionFundRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
