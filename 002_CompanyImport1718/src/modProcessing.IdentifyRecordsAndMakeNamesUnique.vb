' Looks up or creates reference records through gobjVELRERIX and builds unique names for imported
' records. The Select functions fill a collection of one entity type. The Identify functions scan
' such a collection case-insensitively for a code and return its primary key through a ByRef
' argument, or -1 when there is no match; the tax district and section variants insert a missing
' entry and read its key back. The Make...Unique functions call themselves, appending or bumping a
' two-digit " {NN}" suffix until no case-insensitive match is left in the given collection. A
' module-level counter holds the current suffix number between those recursive calls.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX

Partial Module modProcessing

    ''' <summary>
    ''' Suffix counter for MakeAddDedDescriptionUnique. It keeps the last number used across the
    ''' recursive calls of one search, and it is set back to 0 when a unique description is
    ''' returned.
    ''' </summary>
    Private mintAddDedInstanceNumber As Integer
    ''' <summary>
    ''' Same role for MakePensionFundNameUnique; each Make function has its own counter, so they do
    ''' not affect each other.
    ''' </summary>
    Private mintPKPensionFundNumber As Integer
    ''' <summary>
    ''' Same role for MakeDepartmentNameUnique.
    ''' </summary>
    Private mintPKDepartmentCode As Integer
    ''' <summary>
    ''' Same role for MakeDivisionNameUnique.
    ''' </summary>
    Private mintPKDivisionCode As Integer

    ''' <summary>
    ''' Loads TaxDistrict entities into rcolTaxDistricts and returns the select call's result. A
    ''' collection the caller passes in goes to the select as it is; a new one is created only when
    ''' Nothing is passed.
    ''' </summary>
    Public Function SelectTaxDistrictRecords(ByRef rcolTaxDistricts As clsTaxDistricts) As Boolean

        On Error GoTo ErrLabel

        If rcolTaxDistricts Is Nothing Then
            rcolTaxDistricts = New clsTaxDistricts
        End If

        SelectTaxDistrictRecords = gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", 2, rcolTaxDistricts, Nothing, 0)

        Exit Function

ErrLabel:

        ' The source is replaced only when it equals the application title, so an error that
        ' already names a more specific source keeps it. The number and description are raised
        ' again unchanged, and the caller handles the error.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.SelectTaxDistrictRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as SelectTaxDistrictRecords, for Section entities.
    ''' </summary>
    Public Function SelectSectionRecords(ByRef rcolSections As clsSections) As Boolean

        On Error GoTo ErrLabel

        If rcolSections Is Nothing Then
            rcolSections = New clsSections
        End If

        SelectSectionRecords = gobjVELRERIX.TorteTecSelectEntities("Section", 2, rcolSections, Nothing, 0)

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.SelectSectionRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Finds the report whose ReportNumber matches the numeric id. With Option Strict Off, UCase
    ''' turns the id into a string, so id 12 matches a ReportNumber of "12". On a match it returns
    ''' True with PKReport. Otherwise it returns False and -1, and nothing is created.
    ''' </summary>
    Public Function IdentifyReportRecord(ByVal vlngReportId As Int32, vcolReports As clsReports, ByRef rlngFKReport As Integer) As Boolean

        Dim lobjReport As clsReport
        Dim lintCount As Int32

        On Error GoTo ErrLabel

        IdentifyReportRecord = False
        ' -1 marks "not found" for the caller; it stays -1 if the loop ends without a match.
        rlngFKReport = -1

        For lintCount = 1 To vcolReports.Count
            lobjReport = vcolReports.Item(lintCount)
            If UCase(lobjReport.ReportNumber) = UCase(vlngReportId) Then
                rlngFKReport = lobjReport.PKReport
                IdentifyReportRecord = True
                Exit For
            End If
            lobjReport = Nothing
        Next lintCount

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyReportRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' vstrTaxDistrictName is used only as the description of a newly created entry; matching uses
    ''' vstrTaxDistrict alone.
    ''' </summary>
    Public Function IdentifyTaxDistrictRecord(ByVal vstrTaxDistrict As String, vcolTaxDistricts As clsTaxDistricts, _
                                              ByRef rlngFKTaxDistrict As Integer, ByVal vstrTaxDistrictName As String) As Boolean

        Dim lobjTaxDistrict As clsTaxDistrict
        Dim lintCount As Int32

        Dim lcolTaxDistricts As clsTaxDistricts
        Dim lobjNewTaxDistrict As clsTaxDistrict

        On Error GoTo ErrLabel

        IdentifyTaxDistrictRecord = False

        rlngFKTaxDistrict = -1

        ' See if the specified Tax District already exists.
        For lintCount = 1 To vcolTaxDistricts.Count
            lobjTaxDistrict = vcolTaxDistricts.Item(lintCount)
            ' The comparison ignores case, so "ab" finds a stored "AB" and no duplicate is
            ' inserted.
            If UCase(lobjTaxDistrict.TaxDistrict) = UCase(vstrTaxDistrict) Then
                rlngFKTaxDistrict = lobjTaxDistrict.PKTaxDistrict
                IdentifyTaxDistrictRecord = True
                Exit For
            End If
            lobjTaxDistrict = Nothing
        Next lintCount

        ' If the tax district doesn't exist currently, automatically create an entry for it.
        If rlngFKTaxDistrict = -1 Then
            ' The new entry stores the code exactly as passed, without changing its case or
            ' trimming it.
            lobjNewTaxDistrict = New clsTaxDistrict
            With lobjNewTaxDistrict
                .TaxDistrict = vstrTaxDistrict
                .Description = vstrTaxDistrictName
            End With
            ' A successful insert's result is overwritten by the query below, so the function returns
            ' whether the new key could be read back. vcolTaxDistricts is not updated with the new
            ' entry.
            IdentifyTaxDistrictRecord = gobjVELRERIX.TorteTecInsertEntity("TaxDistrict", lobjNewTaxDistrict, -1)

            If IdentifyTaxDistrictRecord = True Then
                lcolTaxDistricts = New clsTaxDistricts
                IdentifyTaxDistrictRecord = gobjVELRERIX.TorteTecSelectEntityLatest("TaxDistrict", 0, lcolTaxDistricts)
                If IdentifyTaxDistrictRecord = True Then
                    ' If reading the latest row fails, the function returns False and
                    ' rlngFKTaxDistrict stays -1 even though the insert succeeded.
                    rlngFKTaxDistrict = lcolTaxDistricts.Item(1).PKTaxDistrict
                End If
            End If
        End If

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifyTaxDistrictRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Unlike tax districts and sections, an unknown beneficiary is not created; the caller gets
    ''' False and -1.
    ''' </summary>
    Public Function IdentifyBeneficiaryRecord(ByVal vstrBeneficiary As String, vcolBeneficiarys As clsBeneficiarys, _
                                              ByRef rlngFKBeneficiary As Integer) As Boolean

        Dim lobjBeneficiary As clsBeneficiary
        Dim lintCount As Int32
        Dim lstrTempCode As String

        On Error GoTo ErrLabel

        IdentifyBeneficiaryRecord = False

        rlngFKBeneficiary = -1

        ' Only the incoming code is trimmed; stored values are compared as they are. So " ABC "
        ' matches a stored "ABC", but "ABC" does not match a stored "ABC ".
        lstrTempCode = Trim(vstrBeneficiary)

        For lintCount = 1 To vcolBeneficiarys.Count
            lobjBeneficiary = vcolBeneficiarys.Item(lintCount)
            If UCase(lobjBeneficiary.Beneficiary) = UCase(lstrTempCode) Then
                rlngFKBeneficiary = lobjBeneficiary.PKBeneficiary
                IdentifyBeneficiaryRecord = True
                Exit For
            End If
            lobjBeneficiary = Nothing
        Next lintCount

        Exit Function

ErrLabel:

        With Err
            ' This handler and the next three compare the source with the literal "Company Import"
            ' rather than the application title.
            If UCase(.Source) = UCase("Company Import") Then .Source = "modProcessing.IdentifyBeneficiaryRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the AEGroup rows whose Company foreign key equals vlngPKCompany.
    ''' </summary>
    Public Function SelectAEGroupsByCompany(ByRef rcolAEGroups As clsAEGroups, ByVal vlngPKCompany As Long) As Boolean

        '************************************************
        ' Description: Go to the database and retrieve all AEGroups 
        '              that relate to the specified Company. 
        '              Return the AEGroups collection class.
        '************************************************

        On Error GoTo ErrLabel

        ' Always replaces rcolAEGroups with a new collection, unlike SelectTaxDistrictRecords, so
        ' any collection the caller passed is dropped.
        rcolAEGroups = New clsAEGroups

        ' CInt narrows the Long key. A value outside the Int32 range raises an overflow error,
        ' which goes through the handler below.
        SelectAEGroupsByCompany = gobjVELRERIX.TorteTecSelectEntityByFK("AEGroup", "Company", CInt(vlngPKCompany), rcolAEGroups, "")

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase("Company Import") Then .Source = "modProcessing.SelectAEGroups"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as SelectTaxDistrictRecords: a collection passed in is kept, and Nothing is
    ''' replaced by a new one.
    ''' </summary>
    Public Function SelectBeneficiarys(ByRef rcolBeneficiarys As clsBeneficiarys) As Boolean

        On Error GoTo ErrLabel

        If rcolBeneficiarys Is Nothing Then
            rcolBeneficiarys = New clsBeneficiarys
        End If

        SelectBeneficiarys = gobjVELRERIX.TorteTecSelectEntities("Beneficiary", 2, rcolBeneficiarys, Nothing, 0)

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase("Company Import") Then .Source = "modProcessing.SelectBeneficiarys"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pattern as SelectAEGroupsByCompany, for PaymentSource rows; the passed collection is
    ''' always replaced.
    ''' </summary>
    Public Function SelectPaymentSources(ByRef rcolPaymentSources As clsPaymentSources, ByVal vlngPKCompany As Long) As Boolean

        '************************************************
        ' Description: Go to the database and retrieve all PaymentSources 
        '              that relate to the specified Company. 
        '              Return the PaymentSources collection class.
        '************************************************

        On Error GoTo ErrLabel

        rcolPaymentSources = New clsPaymentSources

        ' The same CInt narrowing applies here, so a key beyond the Int32 range raises an overflow
        ' error.
        SelectPaymentSources = gobjVELRERIX.TorteTecSelectEntityByFK("PaymentSource", "Company", CInt(vlngPKCompany), rcolPaymentSources, "")

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase("Company Import") Then .Source = "modProcessing.SelectPaymentSources"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works like IdentifyTaxDistrictRecord: a case-insensitive scan, then an insert and a
    ''' read-back of the key when no match is found. The main difference is how the new entry's
    ''' description is set.
    ''' </summary>
    Public Function IdentifySectionRecord(ByVal vstrSection As String, vcolSections As clsSections, _
                                     ByRef rlngFKSection As Integer) As Boolean

        Dim lobjSection As clsSection
        Dim lintCount As Int32

        Dim lcolSections As clsSections
        Dim lobjNewSection As clsSection

        On Error GoTo ErrLabel

        IdentifySectionRecord = False

        rlngFKSection = -1

        ' See if the specified Section already exists.
        For lintCount = 1 To vcolSections.Count
            lobjSection = vcolSections.Item(lintCount)
            If UCase(lobjSection.Section) = UCase(vstrSection) Then
                rlngFKSection = lobjSection.PKSection
                IdentifySectionRecord = True
                Exit For
            End If
            lobjSection = Nothing
        Next lintCount

        ' If the section doesn't exist currently, automatically create an entry for it.
        If rlngFKSection = -1 Then
            lobjNewSection = New clsSection

            With lobjNewSection
                .Section = vstrSection
                ' No separate name is passed in, so the section code doubles as its description.
                .Description = vstrSection
            End With

            ' A successful insert's result is overwritten by the query below; the key comes from Item(1) of
            ' the latest Section rows.
            IdentifySectionRecord = gobjVELRERIX.TorteTecInsertEntity("Section", lobjNewSection, -1)

            If IdentifySectionRecord = True Then
                lcolSections = New clsSections
                IdentifySectionRecord = gobjVELRERIX.TorteTecSelectEntityLatest("Section", 0, lcolSections)
                If IdentifySectionRecord = True Then
                    ' If reading the latest row fails, the result is False and rlngFKSection stays
                    ' -1.
                    rlngFKSection = lcolSections.Item(1).PKSection
                End If
            End If
        End If

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.IdentifySectionRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns a description that matches no Description in the collection, ignoring case. On a
    ''' collision it builds a suffixed candidate and calls itself with it, one level deeper per
    ''' collision. For example, if "Car" and "Car {02}" both exist: "Car" becomes "Car {02}", which
    ''' collides and becomes "Car {03}", which is returned. An empty collection returns the input
    ''' unchanged.
    ''' </summary>
    Public Function MakeAddDedDescriptionUnique(ByVal vstrPDDescription As String, _
                                                vcolAdditionDeductions As clsAdditionDeductions) As String

        Dim lstrNewDescription As String
        Dim lintInstanceNumber As Integer
        Dim lstrDescriptionToMatchUCase As String
        Dim lblnDescriptionIsUnique As Boolean

        Dim lobjAdditionDeduction As clsAdditionDeduction
        Dim lstrNewIdentifier As String
        Dim lstrOldIdentifier As String

        On Error GoTo ErrLabel

        lstrNewDescription = vstrPDDescription
        lstrDescriptionToMatchUCase = UCase(vstrPDDescription)

        lblnDescriptionIsUnique = True

        ' Loop through the Additions and Deductions and ensure this Benefit-in-Kind's
        ' description is unique.
        ' Add 1,2,3 etc to the description if it isn't.
        For Each lobjAdditionDeduction In vcolAdditionDeductions.CollectionObj
            If UCase(lobjAdditionDeduction.Description) = lstrDescriptionToMatchUCase Then
                lblnDescriptionIsUnique = False
                Exit For
            End If
        Next lobjAdditionDeduction

        If lblnDescriptionIsUnique Then
            MakeAddDedDescriptionUnique = lstrNewDescription
            ' The counter is reset in the innermost call, where the unique value is found. The
            ' outer calls only pass that value back, so the next, unrelated description starts
            ' counting again.
            mintAddDedInstanceNumber = 0
        Else
            ' On the first collision the counter goes 0 to 1 here and then to 2 below, so the
            ' first suffix added is " {02}", not " {01}".
            If mintAddDedInstanceNumber = 0 Then mintAddDedInstanceNumber = 1
            lintInstanceNumber = mintAddDedInstanceNumber

            ' The old identifier is the suffix an outer recursive call appended. The "00" format
            ' pads to two digits; 100 or more gives three digits.
            lstrOldIdentifier = " " & "{" & VB6.Format(lintInstanceNumber, "00") & "}"

            mintAddDedInstanceNumber = mintAddDedInstanceNumber + 1
            lstrNewIdentifier = " " & "{" & VB6.Format(mintAddDedInstanceNumber, "00") & "}"

            ' On a repeat collision the earlier suffix is swapped, not stacked: "Car {02}" becomes
            ' "Car {03}", not "Car {02} {03}". Replace changes every occurrence of the old
            ' identifier.
            If InStr(lstrNewDescription, lstrOldIdentifier) > 0 Then
                lstrNewDescription = Replace(lstrNewDescription, lstrOldIdentifier, lstrNewIdentifier)
            Else
                ' The base is kept to 45 characters before a suffix is added, so a result is at
                ' most 50 characters while the number stays below 100. For example, a 48-character
                ' description that collides becomes its first 45 characters plus " {02}".
                If Len(lstrNewDescription) <= 45 Then
                    lstrNewDescription = lstrNewDescription & lstrNewIdentifier
                Else
                    lstrNewDescription = Left(lstrNewDescription, 45) & lstrNewIdentifier
                End If
            End If

            ' Make the new description unique.
            MakeAddDedDescriptionUnique = MakeAddDedDescriptionUnique(lstrNewDescription, vcolAdditionDeductions)
        End If

        lobjAdditionDeduction = Nothing

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.MakeAddDedDescriptionUnique"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same algorithm as MakeAddDedDescriptionUnique, matched on PensionFundName with its own
    ''' counter. The base is truncated to 35 characters instead of 45.
    ''' </summary>
    Public Function MakePensionFundNameUnique(ByVal vstrFundName As String, _
                                                vcolPensionFunds As clsPensionFunds) As String

        Dim lstrNewFundName As String
        Dim lintInstanceNumber As Integer
        Dim lstrFundNameToMatchUCase As String
        Dim lblnFundNameIsUnique As Boolean

        Dim lobjPensionFund As clsPensionFund
        Dim lstrNewIdentifier As String
        Dim lstrOldIdentifier As String

        On Error GoTo ErrLabel

        lstrNewFundName = vstrFundName
        lstrFundNameToMatchUCase = UCase(lstrNewFundName)

        lblnFundNameIsUnique = True

        ' Loop through the Pension Funds and ensure this Pension Fund's
        ' name is unique.
        ' Add 1,2,3 etc to the name if it isn't.
        For Each lobjPensionFund In vcolPensionFunds.CollectionObj
            If UCase(lobjPensionFund.PensionFundName) = lstrFundNameToMatchUCase Then
                lblnFundNameIsUnique = False
                Exit For
            End If
        Next lobjPensionFund

        If lblnFundNameIsUnique Then
            MakePensionFundNameUnique = lstrNewFundName
            ' Reset here, in the innermost call, so the next fund name starts counting from 1
            ' again.
            mintPKPensionFundNumber = 0  ' ready to use again by specifying a new collection
        Else
            ' The first collision again produces " {02}", because the counter moves from 0 to 1
            ' and then to 2.
            If mintPKPensionFundNumber = 0 Then mintPKPensionFundNumber = 1
            lintInstanceNumber = mintPKPensionFundNumber

            lstrOldIdentifier = " " & "{" & VB6.Format(lintInstanceNumber, "00") & "}"

            mintPKPensionFundNumber = mintPKPensionFundNumber + 1
            lstrNewIdentifier = " " & "{" & VB6.Format(mintPKPensionFundNumber, "00") & "}"

            ' An earlier suffix is replaced rather than stacked, so "Main {02}" becomes "Main
            ' {03}".
            If InStr(lstrNewFundName, lstrOldIdentifier) > 0 Then
                lstrNewFundName = Replace(lstrNewFundName, lstrOldIdentifier, lstrNewIdentifier)
            Else
                ' 35 characters plus a five-character " {NN}" suffix keeps a result to 40
                ' characters for numbers up to 99. A 38-character name that collides becomes its
                ' first 35 characters plus " {02}".
                If Len(lstrNewFundName) <= 35 Then
                    lstrNewFundName = lstrNewFundName & lstrNewIdentifier
                Else
                    lstrNewFundName = Left(lstrNewFundName, 35) & lstrNewIdentifier
                End If
            End If

            ' Make the new Pension Fund Name unique.
            MakePensionFundNameUnique = MakePensionFundNameUnique(lstrNewFundName, vcolPensionFunds)
        End If

        lobjPensionFund = Nothing

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.MakePensionFundNameUnique"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Same algorithm, matched on DepartmentName with mintPKDepartmentCode as its counter and a
    ''' 35-character base.
    ''' </summary>
    Public Function MakeDepartmentNameUnique(ByVal vstrDepartmentName As String, _
                                                vcolDepartments As clsDepartments) As String

        Dim lstrNewDepartmentName As String
        Dim lintInstanceNumber As Integer
        Dim lstrDepartmentNameToMatchUCase As String
        Dim lblnDepartmentNameIsUnique As Boolean

        Dim lobjDepartment As clsDepartment
        Dim lstrNewIdentifier As String
        Dim lstrOldIdentifier As String

        On Error GoTo ErrLabel

        lstrNewDepartmentName = vstrDepartmentName
        lstrDepartmentNameToMatchUCase = UCase(lstrNewDepartmentName)

        lblnDepartmentNameIsUnique = True

        ' Loop through the Departments and ensure this Department's
        ' name is unique.
        ' Add 1,2,3 etc to the name if it isn't.
        For Each lobjDepartment In vcolDepartments.CollectionObj
            If UCase(lobjDepartment.DepartmentName) = lstrDepartmentNameToMatchUCase Then
                lblnDepartmentNameIsUnique = False
                Exit For
            End If
        Next lobjDepartment

        If lblnDepartmentNameIsUnique Then
            MakeDepartmentNameUnique = lstrNewDepartmentName
            ' Reset only in the innermost call, when a unique name has been found.
            mintPKDepartmentCode = 0  ' ready to use again by specifying a new collection
        Else
            If mintPKDepartmentCode = 0 Then mintPKDepartmentCode = 1
            lintInstanceNumber = mintPKDepartmentCode

            lstrOldIdentifier = " " & "{" & VB6.Format(lintInstanceNumber, "00") & "}"

            mintPKDepartmentCode = mintPKDepartmentCode + 1
            lstrNewIdentifier = " " & "{" & VB6.Format(mintPKDepartmentCode, "00") & "}"

            ' A repeat collision swaps the previous suffix, as in MakeAddDedDescriptionUnique.
            If InStr(lstrNewDepartmentName, lstrOldIdentifier) > 0 Then
                lstrNewDepartmentName = Replace(lstrNewDepartmentName, lstrOldIdentifier, lstrNewIdentifier)
            Else
                ' A result is at most 40 characters while the number stays below 100.
                If Len(lstrNewDepartmentName) <= 35 Then
                    lstrNewDepartmentName = lstrNewDepartmentName & lstrNewIdentifier
                Else
                    lstrNewDepartmentName = Left(lstrNewDepartmentName, 35) & lstrNewIdentifier
                End If
            End If

            ' Make the new Department Name unique.
            MakeDepartmentNameUnique = MakeDepartmentNameUnique(lstrNewDepartmentName, vcolDepartments)
        End If

        lobjDepartment = Nothing

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.MakeDepartmentNameUnique"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same algorithm, matched on DivisionName with mintPKDivisionCode as its counter and a
    ''' 35-character base.
    ''' </summary>
    Public Function MakeDivisionNameUnique(ByVal vstrDivisionName As String, _
                                                vcolDivisions As clsDivisions) As String

        Dim lstrNewDivisionName As String
        Dim lintInstanceNumber As Integer
        Dim lstrDivisionNameToMatchUCase As String
        Dim lblnDivisionNameIsUnique As Boolean

        Dim lobjDivision As clsDivision
        Dim lstrNewIdentifier As String
        Dim lstrOldIdentifier As String

        On Error GoTo ErrLabel

        lstrNewDivisionName = vstrDivisionName
        lstrDivisionNameToMatchUCase = UCase(lstrNewDivisionName)

        lblnDivisionNameIsUnique = True

        ' Loop through the Divisions and ensure this Division's
        ' name is unique.
        ' Add 1,2,3 etc to the name if it isn't.
        For Each lobjDivision In vcolDivisions.CollectionObj
            If UCase(lobjDivision.DivisionName) = lstrDivisionNameToMatchUCase Then
                lblnDivisionNameIsUnique = False
                Exit For
            End If
        Next lobjDivision

        If lblnDivisionNameIsUnique Then
            MakeDivisionNameUnique = lstrNewDivisionName
            ' Reset only in the innermost call, when a unique name has been found.
            mintPKDivisionCode = 0  ' ready to use again by specifying a new collection
        Else
            If mintPKDivisionCode = 0 Then mintPKDivisionCode = 1
            lintInstanceNumber = mintPKDivisionCode

            lstrOldIdentifier = " " & "{" & VB6.Format(lintInstanceNumber, "00") & "}"

            mintPKDivisionCode = mintPKDivisionCode + 1
            lstrNewIdentifier = " " & "{" & VB6.Format(mintPKDivisionCode, "00") & "}"

            ' A repeat collision swaps the previous suffix, as in MakeAddDedDescriptionUnique.
            If InStr(lstrNewDivisionName, lstrOldIdentifier) > 0 Then
                lstrNewDivisionName = Replace(lstrNewDivisionName, lstrOldIdentifier, lstrNewIdentifier)
            Else
                ' A result is at most 40 characters while the number stays below 100.
                If Len(lstrNewDivisionName) <= 35 Then
                    lstrNewDivisionName = lstrNewDivisionName & lstrNewIdentifier
                Else
                    lstrNewDivisionName = Left(lstrNewDivisionName, 35) & lstrNewIdentifier
                End If
            End If

            ' Make the new Division Name unique.
            MakeDivisionNameUnique = MakeDivisionNameUnique(lstrNewDivisionName, vcolDivisions)
        End If

        lobjDivision = Nothing

        Exit Function

ErrLabel:

        ' An error raised inside a deeper recursive call already carries this function's name as
        ' its source, so it is passed up unchanged through the outer calls.
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modProcessing.MakeDivisionNameUnique"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
