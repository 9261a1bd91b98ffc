' Matches imported text values to the keys of lookup records and of per-company department,
' location and division records, and loads report records. The lookup matchers take a collection
' the caller has already loaded and scan it from index 1. Each writes the found key to a ByRef
' argument and returns whether a real match was found. All except the VPDB name matcher fall back
' to the first item's key when nothing matches. The department, location and division matchers
' load every row through gobjVELRERIX. When no row of the company fits, they insert a blank-named
' row and read back the latest row to get its key. Every function sends errors to PROC_ERR, which
' re-raises them.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BELDAVO
Imports DORVAVO

Partial Module modProcessing

    Private d As Integer

    ''' <summary>
    ''' Finds the payroll status key for a one-character status code, either by the first letter of
    ''' a record's PayrollStatus or by a few fixed code-to-name pairs, and falls back to the first
    ''' record.
    ''' </summary>
    Public Function IdentifyLUPayrollStatusRecord(ByVal vstrUdtPayrollStatus As String, ByVal vcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rlngPKLUPayrollStatus As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyLUPayrollStatusRecord"

        Dim lblnMatchedOnNameScheme As Boolean

        Dim lstrStatus As String

        Dim lobjLUPayrollStatus As clsLUPayrollStatus

        Dim lintINDEX As Integer

        On Error GoTo PROC_ERR

        ' -1 marks "not found yet"; the fallback after the loop tests for it.
        rlngPKLUPayrollStatus = -1

        lstrStatus = vstrUdtPayrollStatus

        For lintINDEX = 1 To vcolLUPayrollStatuss.Count

            lobjLUPayrollStatus = vcolLUPayrollStatuss.Item(lintINDEX)

            ' Within each record, the first-letter test runs before the special cases. For
            ' example, with code "T" and records Active, On-Hold, Terminated in that order,
            ' On-Hold is reached first and is chosen through the "T"/ON-HOLD branch, so Terminated
            ' is never examined.
            If Left(lobjLUPayrollStatus.PayrollStatus, 1) = lstrStatus Then

                rlngPKLUPayrollStatus = lobjLUPayrollStatus.PKLUPayrollStatus
                lblnMatchedOnNameScheme = True

                Exit For

            ElseIf lstrStatus = "T" And lobjLUPayrollStatus.PayrollStatus.ToString.ToUpper = "ON-HOLD" Then

                ' Code "T" also accepts a record named ON-HOLD (upper-cased before comparing), so
                ' whichever of a T-named record or ON-HOLD comes first in the collection wins.
                rlngPKLUPayrollStatus = lobjLUPayrollStatus.PKLUPayrollStatus
                lblnMatchedOnNameScheme = True

                Exit For

            ElseIf lstrStatus = "d" And lobjLUPayrollStatus.PayrollStatus.ToString.ToUpper = "DECEASED" Then

                ' Lower-case "d" maps to a record named DECEASED; an upper-case "D" only matches
                ' by first letter.
                rlngPKLUPayrollStatus = lobjLUPayrollStatus.PKLUPayrollStatus
                lblnMatchedOnNameScheme = True

                Exit For

            ElseIf lstrStatus = "H" And lobjLUPayrollStatus.PayrollStatus.ToString.ToUpper = "ON-HOLD" Then

                ' Code "H" already matches ON-HOLD's first letter only if the name starts with
                ' "H", so this branch is what lets "H" pick ON-HOLD.
                rlngPKLUPayrollStatus = lobjLUPayrollStatus.PKLUPayrollStatus
                lblnMatchedOnNameScheme = True

                Exit For

            End If

            lobjLUPayrollStatus = Nothing

        Next lintINDEX

        ' No record matched, so the first item's key is used instead and the function returns
        ' False. This requires the collection to hold at least one item, since Item is 1-based
        ' here.
        If rlngPKLUPayrollStatus = -1 Then

            rlngPKLUPayrollStatus = vcolLUPayrollStatuss.Item(1).PKLUPayrollStatus

            lblnMatchedOnNameScheme = False

        End If

PROC_EXIT:

        IdentifyLUPayrollStatusRecord = lblnMatchedOnNameScheme

        Exit Function

PROC_ERR:

        With Err
            ' Errors raised from within this application get this procedure's name as their
            ' source, so the re-raised error shows where it happened. Sources set by other
            ' components are kept.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Converts a pension scheme code into its full description text, then looks for a record whose
    ''' Description equals that text exactly.
    ''' </summary>
    Public Function IdentifyLUPensionSchemeTypeRecord(ByVal vstrUdtPensionSchemeType As String, ByVal vcolLUPensionSchemeTypes As clsLUPensionSchemeTypes, ByRef rlngPKLUPensionSchemeType As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyLUPensionSchemeTypeRecord"

        Dim lblnMatchedOnNameScheme As Boolean

        Dim lstrSchemeType As String
        Dim lstrPensionScheme As String

        Dim lobjLUPensionSchemeType As clsLUPensionSchemeType

        Dim lintINDEX As Integer

        lstrSchemeType = ""

        On Error GoTo PROC_ERR

        rlngPKLUPensionSchemeType = -1

        ' Trimming means " C " is treated as "C".
        lstrPensionScheme = Trim(vstrUdtPensionSchemeType)

        ' For example, "C" becomes "C - (COMP) NI Rebate value only", and "Not applicable" or an
        ' empty value becomes "(None)". Any other code leaves lstrSchemeType as "", so only a
        ' record with that Description can match.
        If lstrPensionScheme = "Not applicable" Or lstrPensionScheme = "" Then
            lstrSchemeType = "(None)"
        ElseIf lstrPensionScheme = "A" Then
            lstrSchemeType = "A - (COSR) C/out Salary Related"
        ElseIf lstrPensionScheme = "B" Then
            lstrSchemeType = "B - (CISR) NOT C/out Salary Related"
        ElseIf lstrPensionScheme = "C" Then
            lstrSchemeType = "C - (COMP) NI Rebate value only"
        ElseIf lstrPensionScheme = "D" Then
            lstrSchemeType = "D - (COMP) NI Rebate + add'l contributions"
        ElseIf lstrPensionScheme = "E" Then
            lstrSchemeType = "E - (COMP) NI Rebate OR add'l contributions"
        ElseIf lstrPensionScheme = "F" Then
            lstrSchemeType = "F - (AVC) Additional Voluntary Contributions"
        ElseIf lstrPensionScheme = "G" Then
            lstrSchemeType = "G - (FSAVC) Free Standing AVC"
        ElseIf lstrPensionScheme = "H" Then
            lstrSchemeType = "H - (PPP) Personal Pension Plan"
        ElseIf lstrPensionScheme = "I" Then
            lstrSchemeType = "I - (SHP) Stake Holder Pension"
        End If

        For lintINDEX = 1 To vcolLUPensionSchemeTypes.Count

            lobjLUPensionSchemeType = vcolLUPensionSchemeTypes.Item(lintINDEX)

            ' The comparison is on the whole description string, so the record text must agree
            ' character for character with the strings above.
            If lobjLUPensionSchemeType.Description = lstrSchemeType Then

                rlngPKLUPensionSchemeType = lobjLUPensionSchemeType.PKLUPensionSchemeType
                lblnMatchedOnNameScheme = True

                Exit For

            End If

            lobjLUPensionSchemeType = Nothing

        Next lintINDEX

        ' No description matched, so the first record's key is used and False is returned.
        If rlngPKLUPensionSchemeType = -1 Then

            rlngPKLUPensionSchemeType = vcolLUPensionSchemeTypes.Item(1).PKLUPensionSchemeType

            lblnMatchedOnNameScheme = False

        End If

PROC_EXIT:

        IdentifyLUPensionSchemeTypeRecord = lblnMatchedOnNameScheme

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Finds the tax year record whose TaxYear equals the trimmed input; otherwise it uses the
    ''' first record's key and returns False.
    ''' </summary>
    Public Function IdentifyLUTaxYearRecord(ByVal vstrUdtTaxYear As String, ByVal vcolLUTaxYears As clsLUTaxYears, ByRef rlngPKLUTaxYear As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyLUTaxYearRecord"

        Dim lblnMatchedTaxYear As Boolean

        Dim lstrTaxYear As String

        Dim lobjLUTaxYear As clsLUTaxYear

        Dim lintINDEX As Integer

        On Error GoTo PROC_ERR

        rlngPKLUTaxYear = -1

        lstrTaxYear = Trim(vstrUdtTaxYear)

        For lintINDEX = 1 To vcolLUTaxYears.Count

            lobjLUTaxYear = vcolLUTaxYears.Item(lintINDEX)

            ' The input is trimmed but the record's TaxYear is compared as stored.
            If lobjLUTaxYear.TaxYear = lstrTaxYear Then

                rlngPKLUTaxYear = lobjLUTaxYear.PKLUTaxYear

                lblnMatchedTaxYear = True

                Exit For

            End If

            lobjLUTaxYear = Nothing

        Next lintINDEX

        ' Falls back to the first item, so the caller always gets a key when the collection is not
        ' empty.
        If rlngPKLUTaxYear = -1 Then

            rlngPKLUTaxYear = vcolLUTaxYears.Item(1).PKLUTaxYear

            lblnMatchedTaxYear = False

        End If

PROC_EXIT:

        IdentifyLUTaxYearRecord = lblnMatchedTaxYear

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Checks an incoming bank against all stored LUBank rows by sort code, and returns the
    ''' uniqueness flag rather than the select result. On a match, the row is either updated or
    ''' handed back through the ByRef argument.
    ''' </summary>
    Public Function IsLUBankRecordUnique(ByRef vobjLuBank As clsLUBank, ByRef rblnUnique As Boolean) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IsLUBankRecordUnique"

        Dim lblnSuccess As Boolean

        Dim lcolLuBanks As clsLUBanks
        Dim lobjLuBank As clsLUBank

        On Error GoTo PROC_ERR

        rblnUnique = True

        lcolLuBanks = New clsLUBanks

        ' Loads every LUBank row on each call, using field-selection value 2.
        lblnSuccess = gobjVELRERIX.TorteTecSelectEntities("LUBank", CType(2, clsQTACBL.TorteTecFieldSelectionEnum), lcolLuBanks)

        If lcolLuBanks.Count > 0 Then
            For Each lobjLuBank In lcolLuBanks.CollectionObj

                ' Sort codes are compared after upper-casing both sides; only the first matching
                ' row is handled because of the Exit For below.
                If UCase(lobjLuBank.BankSortCode) = UCase(vobjLuBank.BankSortCode) Then

                    ' A stored row with an empty bank name is overwritten by the incoming bank's
                    ' data under the stored key, so the name gets filled in.
                    If lobjLuBank.BankName = "" And Not vobjLuBank.BankName = "" Then

                        vobjLuBank.PKLUBank = lobjLuBank.PKLUBank
                        lblnSuccess = gobjVELRERIX.TorteTecUpdateEntity("LUBank", vobjLuBank)

                        rblnUnique = False

                    Else

                        ' Otherwise the caller's object is replaced by the stored row, because the
                        ' parameter is ByRef; any differing incoming values are dropped.
                        vobjLuBank = lobjLuBank
                        rblnUnique = False

                    End If

                    Exit For

                End If

            Next lobjLuBank
        End If

PROC_EXIT:

        ' True only when no stored row shares the sort code.
        IsLUBankRecordUnique = rblnUnique

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Matches a title without regard to case after trimming the input; falls back to the first
    ''' title record and returns False when none matches.
    ''' </summary>
    Public Function IdentifyLUTitleRecord(ByVal vstrUdtTitle As String, ByVal vcolLUTitles As clsLUTitles, ByRef rlngPKLUTitle As Integer, ByVal vstrName As String) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyLUTitleRecord"

        Dim lblnMatchedTitle As Boolean

        Dim lstrTitle As String

        Dim lobjLUTitle As clsLUTitle

        Dim lintINDEX As Integer

        On Error GoTo PROC_ERR

        rlngPKLUTitle = -1

        lstrTitle = Trim(vstrUdtTitle)

        For lintINDEX = 1 To vcolLUTitles.Count

            lobjLUTitle = vcolLUTitles.Item(lintINDEX)

            ' LCase on both sides makes "MR" match "Mr".
            If LCase(lobjLUTitle.Title) = LCase(lstrTitle) Then

                rlngPKLUTitle = lobjLUTitle.PKLUTitle

                lblnMatchedTitle = True

                Exit For

            End If

            lobjLUTitle = Nothing

        Next lintINDEX

        ' Fallback to the first record, as in the other lookup matchers.
        If rlngPKLUTitle = -1 Then

            rlngPKLUTitle = vcolLUTitles.Item(1).PKLUTitle
            lblnMatchedTitle = False

            If Right(Trim(vstrName), 1) = "," Then vstrName = Left(Trim(vstrName), Len(Trim(vstrName)) - 1)

        End If


PROC_EXIT:

        IdentifyLUTitleRecord = lblnMatchedTitle

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Looks for a VPDB name record equal to the trimmed input.
    ''' </summary>
    Public Function IdentifyLUVPDBNameRecord(ByVal vstrUdtVPDBName As String, ByVal vcolLUVPDBNames As clsLUVPDBNames, ByRef rlngPKLUVPDBName As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyLUVPDBNameRecord"

        Dim lblnMatchedVPDBName As Boolean

        Dim lstrVPDBName As String

        Dim lobjLUVPDBName As clsLUVPDBName

        Dim lintINDEX As Integer

        On Error GoTo PROC_ERR

        rlngPKLUVPDBName = -1

        lstrVPDBName = Trim(vstrUdtVPDBName)

        For lintINDEX = 1 To vcolLUVPDBNames.Count

            lobjLUVPDBName = vcolLUVPDBNames.Item(lintINDEX)

            If lobjLUVPDBName.VPDBName = lstrVPDBName Then

                rlngPKLUVPDBName = lobjLUVPDBName.PKLUVPDBName

                lblnMatchedVPDBName = True

                Exit For

            End If

            lobjLUVPDBName = Nothing

        Next lintINDEX

        ' When nothing matches, the key stays -1 and the function still returns True. Callers must
        ' test the key for -1 rather than rely on the return value.
        If rlngPKLUVPDBName = -1 Then lblnMatchedVPDBName = True


PROC_EXIT:

        IdentifyLUVPDBNameRecord = lblnMatchedVPDBName

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Finds the key of the named department for a company. For "(None)" or an empty name it takes
    ''' that company's first department; if the company has none, it inserts a blank-named one. The
    ''' return value reflects only whether the initial select succeeded.
    ''' </summary>
    Public Function IdentifyDepartmentRecord(ByVal vstrDepartment As String, ByVal vlngPKCompany As Integer, ByRef rlngPKDepartment As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyDepartmentRecord"

        Dim lblnSuccess As Boolean

        Dim lcolDepartments As clsDepartments, lcolDepartments2 As clsDepartments
        Dim lobjDepartment As clsDepartment

        Dim llngDepartmentNoneKey As Integer = -1

        On Error GoTo PROC_ERR

        rlngPKDepartment = -1

        lcolDepartments = New clsDepartments

        ' Loads all departments of every company; the loop filters by FKCompany itself.
        lblnSuccess = gobjVELRERIX.TorteTecSelectEntities("Department", CType(2, clsQTACBL.TorteTecFieldSelectionEnum), lcolDepartments)

        If lblnSuccess Then

            For Each lobjDepartment In lcolDepartments.CollectionObj

                ' A name match, ignoring case, within the same company ends the search with the
                ' final key.
                If UCase(lobjDepartment.DepartmentName) = UCase(vstrDepartment) And lobjDepartment.FKCompany = vlngPKCompany Then

                    rlngPKDepartment = lobjDepartment.PKDepartment

                    Exit For

                ElseIf (vstrDepartment = "(None)" Or vstrDepartment = "") And lobjDepartment.FKCompany = vlngPKCompany Then

                    ' For a "(None)" or empty input, the first department of the company is taken
                    ' as the default key whatever its name, and the loop stops there.
                    llngDepartmentNoneKey = lobjDepartment.PKDepartment

                    Exit For

                End If


            Next lobjDepartment

        End If

        ' Moves the default key into the result when no named match was found; this can still
        ' leave -1.
        If rlngPKDepartment = -1 Then

            rlngPKDepartment = llngDepartmentNoneKey

        End If

        ' Inserts a new row only when neither a named match nor a default department was found for
        ' the company.
        If llngDepartmentNoneKey = -1 And (rlngPKDepartment = -1 Or rlngPKDepartment = 0) Then

            lobjDepartment = New clsDepartment

            With lobjDepartment
                .DepartmentName = ""      ' was "(None)"
                .FKCompany = vlngPKCompany
                .PKDepartment = -1
            End With

            ' The key is obtained by re-reading the most recently added Department row with
            ' TorteTecSelectEntityLatest. This assumes no other Department insert happens between
            ' the two calls.
            If gobjVELRERIX.TorteTecInsertEntity("Department", lobjDepartment, -1) Then

                lcolDepartments2 = New clsDepartments

                If gobjVELRERIX.TorteTecSelectEntityLatest("Department", CType(0, clsQTACBL.TorteTecFieldSelectionEnum), lcolDepartments2) Then
                    rlngPKDepartment = lcolDepartments2.Item(1).PKDepartment
                End If

            End If

        End If

        lcolDepartments = Nothing

PROC_EXIT:

        ' Reports the outcome of the select; a failed insert or re-read shows only as
        ' rlngPKDepartment staying -1.
        IdentifyDepartmentRecord = lblnSuccess

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Location counterpart of IdentifyDepartmentRecord: it finds the company's named location or a
    ''' default one, and creates a blank location when the company has none.
    ''' </summary>
    Public Function IdentifyLocationRecord(ByVal vstrLocation As String, ByVal vlngPKCompany As Integer, ByRef rlngPKLocation As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyLocationRecord"

        Dim lblnSuccess As Boolean

        Dim lcolLocations As clsLocations, lcolLocations2 As clsLocations
        Dim lobjLocation As clsLocation

        Dim llngLocationNoneKey As Integer = -1

        On Error GoTo PROC_ERR

        rlngPKLocation = -1

        lcolLocations = New clsLocations

        lblnSuccess = gobjVELRERIX.TorteTecSelectEntities("Location", CType(2, clsQTACBL.TorteTecFieldSelectionEnum), lcolLocations)

        If lblnSuccess Then

            For Each lobjLocation In lcolLocations.CollectionObj

                If UCase(lobjLocation.LocationName) = UCase(vstrLocation) And lobjLocation.FKCompany = vlngPKCompany Then

                    rlngPKLocation = lobjLocation.PKLocation

                    Exit For

                ElseIf (vstrLocation = "(None)" Or vstrLocation = "") And lobjLocation.FKCompany = vlngPKCompany Then

                    llngLocationNoneKey = lobjLocation.PKLocation

                    Exit For

                End If

            Next lobjLocation

        End If

        ' Unlike the department version, a found key of 0 is also replaced by the default key
        ' here.
        If rlngPKLocation = -1 Or rlngPKLocation = 0 Then

            rlngPKLocation = llngLocationNoneKey

        End If

        ' Example: a new company with no locations and input "(None)" leaves both keys at -1, so a
        ' blank location is inserted and its key is read back.
        If llngLocationNoneKey = -1 And (rlngPKLocation = -1 Or rlngPKLocation = 0) Then

            lobjLocation = New clsLocation

            With lobjLocation
                .LocationName = ""      ' was "(None)"
                .FKCompany = vlngPKCompany
                .PKLocation = -1
            End With

            If gobjVELRERIX.TorteTecInsertEntity("Location", lobjLocation, -1) Then

                lcolLocations2 = New clsLocations

                If gobjVELRERIX.TorteTecSelectEntityLatest("Location", CType(0, clsQTACBL.TorteTecFieldSelectionEnum), lcolLocations2) Then
                    rlngPKLocation = lcolLocations2.Item(1).PKLocation
                End If

            End If

        End If

        lcolLocations = Nothing

PROC_EXIT:

        IdentifyLocationRecord = lblnSuccess

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Division counterpart of IdentifyLocationRecord, with the same lookup, default and insert
    ''' steps.
    ''' </summary>
    Public Function IdentifyDivisionRecord(ByVal vstrDivision As String, ByVal vlngPKCompany As Integer, ByRef rlngPKDivision As Integer) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.IdentifyDivisionRecord"

        Dim lblnSuccess As Boolean

        Dim lcolDivisions As clsDivisions, lcolDivisions2 As clsDivisions
        Dim lobjDivision As clsDivision

        Dim llngDivisionNoneKey As Integer = -1

        On Error GoTo PROC_ERR

        rlngPKDivision = -1

        lcolDivisions = New clsDivisions

        lblnSuccess = gobjVELRERIX.TorteTecSelectEntities("Division", CType(2, clsQTACBL.TorteTecFieldSelectionEnum), lcolDivisions)

        If lblnSuccess Then

            For Each lobjDivision In lcolDivisions.CollectionObj

                If UCase(lobjDivision.DivisionName) = UCase(vstrDivision) And lobjDivision.FKCompany = vlngPKCompany Then

                    rlngPKDivision = lobjDivision.PKDivision

                    Exit For

                ElseIf (vstrDivision = "(None)" Or vstrDivision = "") And lobjDivision.FKCompany = vlngPKCompany Then

                    llngDivisionNoneKey = lobjDivision.PKDivision

                    Exit For

                End If

            Next lobjDivision

        End If

        ' A key of 0 is treated like "not found", as in the location version.
        If rlngPKDivision = -1 Or rlngPKDivision = 0 Then

            rlngPKDivision = llngDivisionNoneKey

        End If

        If llngDivisionNoneKey = -1 And (rlngPKDivision = -1 Or rlngPKDivision = 0) Then

            lobjDivision = New clsDivision

            With lobjDivision
                .DivisionName = ""      ' was "(None)"
                .FKCompany = vlngPKCompany
                .PKDivision = -1
            End With

            If gobjVELRERIX.TorteTecInsertEntity("Division", lobjDivision, -1) Then

                lcolDivisions2 = New clsDivisions

                If gobjVELRERIX.TorteTecSelectEntityLatest("Division", CType(0, clsQTACBL.TorteTecFieldSelectionEnum), lcolDivisions2) Then
                    rlngPKDivision = lcolDivisions2.Item(1).PKDivision
                End If

            End If

        End If

        lcolDivisions = Nothing

PROC_EXIT:

        IdentifyDivisionRecord = lblnSuccess

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads all Report rows into the caller's collection and returns whether the select succeeded.
    ''' </summary>
    Public Function SelectReportRecords(ByRef rcolReports As clsReports) As Boolean

        Const PROCEDURE_NAME As String = "modProcessing.SelectReportRecords"

        Dim lblnSuccess As Boolean

        On Error GoTo PROC_ERR

        ' Creates the collection only when the caller passes Nothing. An existing collection is
        ' passed to the select as it is, so any items it already holds are not cleared here.
        If rcolReports Is Nothing Then rcolReports = New clsReports

        ' Uses the same field-selection value 2 as the other full-table selects in this module.
        lblnSuccess = gobjVELRERIX.TorteTecSelectEntities("Report", CType(2, clsQTACBL.TorteTecFieldSelectionEnum), rcolReports)

PROC_EXIT:

        SelectReportRecords = lblnSuccess
        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = PROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
