' Fills a newly created target database with its fixed starting data, and reads user and report
' records back from it. PopulateSystemTables inserts three variant rows and then one configuration
' row. PopulateStandardLookupTables runs each lookup-table filler in turn and returns False if any
' of them reports a failed insert, but it does not stop the others. Each filler builds its rows
' from in-code lists, reuses one entity object for every insert through
' gobjVELRERIX.TorteTecInsertEntity and logs its outcome with WriteToFile. The AEO issuing bodies
' must be inserted before the AEO rows, because the issuing-body keys captured there become the
' AEO rows' foreign keys.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BELDAVO

Partial Module modTarget

    ''' <summary>
    ''' Loads every User entity, with all fields, into the supplied collection; if the caller passed
    ''' Nothing it creates the collection first, and because the parameter is ByRef the caller gets
    ''' that new instance.
    ''' </summary>
    Public Function SelectTargetUserRecords(ByRef rcolUsersTarget As clsUsers) As Boolean

        On Error GoTo ErrorHandler

        If rcolUsersTarget Is Nothing Then rcolUsersTarget = New clsUsers

        ' The result is whatever TorteTecSelectEntities reports; an empty selection is not turned
        ' into an error here.
        SelectTargetUserRecords = gobjVELRERIX.TorteTecSelectEntities("User", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolUsersTarget)

        Exit Function

' An error whose Source is only the application title gets this routine's qualified name as its
' source, so the error shows where it arose. The error is then raised again, never turned into a
' False return, and every routine in this module handles errors this way.
ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetUserRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same as the user selection, but for Report entities; a Nothing collection is replaced by a
    ''' new clsReports that the caller receives.
    ''' </summary>
    Public Function SelectTargetReportRecords(ByRef rcolReportsTarget As clsReports) As Boolean

        On Error GoTo ErrorHandler

        If rcolReportsTarget Is Nothing Then rcolReportsTarget = New clsReports

        SelectTargetReportRecords = gobjVELRERIX.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolReportsTarget)

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetReportRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the variant rows and then one configuration row pointing at one of them; returns
    ''' False when any insert reports failure, but still attempts the rest.
    ''' </summary>
    Public Function PopulateSystemTables() As Boolean

        On Error GoTo ErrorHandler

        Dim blnOK As Boolean
        Dim intLoop As Integer
        Dim strTaxYearLong As String
        Dim robjVariant As clsVariant
        Dim lngPKVariant As Integer
        Dim robjConfiguration As clsConfiguration

        ' Initialise function return value.
        PopulateSystemTables = True

        ' The same tax-year text is appended to each variant's application title below.
        strTaxYearLong = MakeTaxYearString(2017, qgTaxYearFormatEnum.qgTaxYearLong)

        ' intLoop stays 0 and is only compared with the variant enum values below, so lngPKVariant
        ' takes the key of whichever variant's enum value equals 0, and stays 0 if none does.
        intLoop = 0

        ' **** Variant

        robjVariant = New clsVariant

        ' One clsVariant object is refilled and inserted three times; PKVariant is read right
        ' after each insert, before the next With block overwrites the object.
        With robjVariant
            .VariantType = qgVariantEnum.qgVariantQtac
            .ApplicationTitle = "TALMEVIK Payroll " & strTaxYearLong
            .EnableVPLink = False
        End With

        If Not InsertVariantRecord(robjVariant) Then
            PopulateSystemTables = False
        End If

        If intLoop = qgVariantEnum.qgVariantQtac Then lngPKVariant = robjVariant.PKVariant

        With robjVariant
            .VariantType = qgVariantEnum.qgVariantCalnevo
            .ApplicationTitle = "Calnevo Payroll Manager " & strTaxYearLong
            .EnableVPLink = False
        End With

        If Not InsertVariantRecord(robjVariant) Then
            PopulateSystemTables = False
        End If

        If intLoop = qgVariantEnum.qgVariantCalnevo Then lngPKVariant = robjVariant.PKVariant

        With robjVariant
            .VariantType = qgVariantEnum.qgVariantKalamazoo
            .ApplicationTitle = "Garroro beldenex " & strTaxYearLong
            .EnableVPLink = False
        End With

        If Not InsertVariantRecord(robjVariant) Then
            PopulateSystemTables = False
        End If

        If intLoop = qgVariantEnum.qgVariantKalamazoo Then lngPKVariant = robjVariant.PKVariant

        ' **** Configuration

        ' Instantiate new Configuration record.
        robjConfiguration = New clsConfiguration

        ' FKVariant is the key chosen by the intLoop tests above.
        With robjConfiguration
            .FKVariant = lngPKVariant
            .DateLastArchived = #1/1/1800#
            .MigrationMode = -1
            ' ADDED 21/04/2001
            .ReportTimeDelay = 1
            ' Version is stored as the text "0".
            .Version = CStr(0)
        End With

        ' Create a new Configuration record.
        If Not InsertConfigurationRecord(robjConfiguration) Then
            ' Failed to insert record.
            ' return value.
            PopulateSystemTables = False
        End If

        robjVariant = Nothing
        robjConfiguration = Nothing

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateSystemTables"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs each lookup filler in a fixed order and goes on after a filler returns False, so one
    ''' failed table doesn't stop the others; only a raised error ends the sequence, because the
    ''' handler re-raises it.
    ''' </summary>
    Public Function PopulateStandardLookupTables() As Boolean

        On Error GoTo ErrorHandler

        Dim blnOK As Boolean
        ' These three keys start at 0; PopulateLookupAEOIssuingBody fills them through its ByRef
        ' parameters before PopulateLookupAEO reads them.
        Dim lngPKCourtAEOIssuingBody As Integer
        Dim lngPKAgencyAEOIssuingBody As Integer
        Dim lngPKAuthorityAEOIssuingBody As Integer

        ' Initialise function return value.
        PopulateStandardLookupTables = True

        ' Populate Lookup Tables.

        If Not PopulateLookupTableNICode() Then
            ' Each filler's result can only lower the overall flag, never raise it back to True.
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTableTitle() Then
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTableTaxYear() Then
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTablePensionSchemeType() Then
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTablePayFrequency() Then
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTablePayrollStatus() Then
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTablePaymentMethod() Then
            PopulateStandardLookupTables = False
        End If

        If Not PopulateLookupTableBACSFileFormat() Then
            PopulateStandardLookupTables = False
        End If

        ' NEW 20/06/2005 Prior 2004 - 2005
        If Not PopulateLookupAEOIssuingBody(lngPKAuthorityAEOIssuingBody, lngPKAgencyAEOIssuingBody, lngPKCourtAEOIssuingBody) Then
            ' The call just above passes the keys in authority, agency, court order, while the
            ' parameters are court, agency, authority. PopulateLookupAEO is called with the same
            ' argument order against the same parameter order, so each key still reaches the
            ' parameter for its own issuing body.
            PopulateStandardLookupTables = False
        End If
        ' NEW 20/06/2005

        If Not PopulateLookupAEODeduction() Then
            PopulateStandardLookupTables = False
        End If


        ' 16/02/2001
        ' END OF PAYE STUFF
        ' 16/02/2001

        If Not PopulateLookupAEO(lngPKAuthorityAEOIssuingBody, lngPKAgencyAEOIssuingBody, lngPKCourtAEOIssuingBody) Then
            ' A body whose insert failed leaves its key at 0 here, and the AEO rows for that body
            ' then get 0 as their issuing-body key.
            PopulateStandardLookupTables = False
        End If


        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateStandardLookupTables"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the NI category lines as non-modifiable rows whose SortOrder follows list order, 1
    ''' to 12.
    ''' </summary>
    Public Function PopulateLookupTableNICode() As Boolean

        On Error GoTo ErrorHandler

        Dim colNICode As Collection = New Collection
        Dim intNo As Integer
        Dim intPredefinedNICode As Integer
        Dim robjLUNICode As clsLUNICode

        ' NEW 22/11/2005 Update for 2005 - 2006
        ' NEW 20/06/2005 Update for 2004 - 2005
        ' - New categories of X, S, c
        With colNICode
            ' Each entry is the whole text stored in NICode, letter included, so the lowercase "c"
            ' line and the uppercase "C" line become separate rows.
            .Add("A - NOT C/out Standard Rate")
            .Add("B - NOT C/out Reduced Rate")
            .Add("C - NOT C/out Employer Only Rate")
            .Add("D - (COSR) C/out Standard Rate")
            .Add("E - (COSR) C/out Reduced Rate")
            .Add("c - (COSR) C/out Employer Only Rate")
            .Add("F - (COMP) C/out Standard Rate")
            .Add("G - (COMP) C/out Reduced Rate")
            .Add("J - NOT C/out Deferred Rate")
            .Add("L - (COSR) C/out Deferred Rate")
            .Add("S - (COMP) C/out Employer Only Rate")
            .Add("X - Exempt from National Insurance")
        End With

        intPredefinedNICode = 0
        ' Starts True and can only flip to False, so one failed insert makes the whole result
        ' False while the remaining codes are still inserted.
        PopulateLookupTableNICode = True

        ' One entity object serves every row; each pass overwrites SortOrder, Modifiable and
        ' NICode before the insert.
        robjLUNICode = New clsLUNICode

        With robjLUNICode
            For intNo = 1 To colNICode.Count()
                intPredefinedNICode = intPredefinedNICode + 1
                .SortOrder = intPredefinedNICode
                .Modifiable = False
                .NICode = colNICode(intNo)
                If Not gobjVELRERIX.TorteTecInsertEntity("LUNICode", robjLUNICode) Then
                    PopulateLookupTableNICode = False
                End If
            Next intNo
        End With

        robjLUNICode = Nothing
        colNICode = Nothing

        ' Logs the table label with the overall result.
        WriteToFile("Populate NICodes", PopulateLookupTableNICode, "")

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateLookupTableNICode"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts sixteen titles as non-modifiable rows, each with a gender derived from its text.
    ''' </summary>
    Public Function PopulateLookupTableTitle() As Boolean

        On Error GoTo ErrorHandler

        Dim colTitle As Collection = New Collection
        Dim intNo As Integer
        Dim lngPKLUTitle As Integer
        Dim robjLUTitle As clsLUTitle

        ' NEW 14/01/02
        ' Populate TITLE Lookup Table

        With colTitle
            .Add("Mr")
            .Add("Mrs")
            .Add("Miss")
            .Add("Ms")
            .Add("Dr")
            .Add("Prof")
            .Add("Sir")
            .Add("Rev")
            .Add("Lord")       'peer Title
            .Add("Lady")       'update for 2000 - 2001
            .Add("Earl")       'peer Title
            .Add("Duke")       'peer Title
            .Add("Duchess")
            .Add("Prince")       'peer Title
            .Add("Princess")       'peer Title
            .Add("Rt.Hon.")       'politician - not sure whether to keep
        End With

        ' This counter only supplies SortOrder values 1 to 16; no key is assigned here.
        lngPKLUTitle = 0

        robjLUTitle = New clsLUTitle

        With robjLUTitle
            For intNo = 1 To colTitle.Count()
                lngPKLUTitle = lngPKLUTitle + 1
                .SortOrder = lngPKLUTitle
                .Modifiable = False
                .Title = colTitle(intNo)
                ' Reads back the Title just set, so Dr, Prof, Rev and Rt.Hon. get -1 and the other
                ' titles get male or female.
                .Gender = ReturnGenderFromTitle(.Title)
                ' VB's And does not short-circuit, so every insert runs. On the first pass, intNo
                ' = 1 ignores the function's default False; after that the running result is
                ' carried forward, so if insert 3 fails the result stays False even when inserts 4
                ' to 16 succeed.
                PopulateLookupTableTitle = gobjVELRERIX.TorteTecInsertEntity("LUTitle", robjLUTitle) And (intNo = 1 Or PopulateLookupTableTitle)
            Next intNo
        End With

        robjLUTitle = Nothing
        colTitle = Nothing

        WriteToFile("Populate Titles", PopulateLookupTableTitle, "")

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateLookupTableTitle"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The gender a title implies (qgGenderEnum: 0 male, 1 female), or -1 where it implies none.
    ''' </summary>
    Public Function ReturnGenderFromTitle(ByVal vstrTitle As String) As Integer

        ' Trimming and upper-casing make " mrs " and "MRS" match the same case; any title not
        ' listed, including an empty string, gives -1.
        Select Case UCase$(Trim$(vstrTitle))
            Case "MR", "SIR", "LORD", "EARL", "DUKE", "PRINCE"
                ReturnGenderFromTitle = qgGenderEnum.qgGenderMale
            Case "MRS", "MISS", "MS", "LADY", "DUCHESS", "PRINCESS"
                ReturnGenderFromTitle = qgGenderEnum.qgGenderFemale
            Case Else
                ReturnGenderFromTitle = -1
        End Select

    End Function

    ''' <summary>
    ''' Inserts one row for each entry of gobjGlobalData.TaxYears, in that collection's order, and
    ''' after the first insert records a LUTaxYear key in gobjGlobalData.PKLUTaxYear.
    ''' </summary>
    Public Function PopulateLookupTableTaxYear() As Boolean

        On Error GoTo ErrorHandler

        Dim intTaxYear As Integer
        Dim lngPKLUTaxYear As Integer
        Dim rcolLUTaxYears As clsLUTaxYears
        Dim robjLUTaxYear As clsLUTaxYear

        lngPKLUTaxYear = 0

        robjLUTaxYear = New clsLUTaxYear

        With robjLUTaxYear
            ' If TaxYears is empty the loop never runs, so the function keeps its default False
            ' and no key is recorded.
            For intTaxYear = 1 To gobjGlobalData.TaxYears.Count()
                lngPKLUTaxYear = lngPKLUTaxYear + 1
                .SortOrder = lngPKLUTaxYear
                .Modifiable = False
                .TaxYear = gobjGlobalData.TaxYears(intTaxYear)
                ' Same accumulation as the title table: every insert runs, and the result is True
                ' only when all of them succeeded.
                PopulateLookupTableTaxYear = gobjVELRERIX.TorteTecInsertEntity("LUTaxYear", robjLUTaxYear) And (intTaxYear = 1 Or PopulateLookupTableTaxYear)
                ' Select latest tax year record default.
                If (intTaxYear = 1) Then
                    ' NEW 11/11/2003
                    ' Added if statement and just uses tax years for now.
                    If PopulateLookupTableTaxYear Then
                        ' Runs only on the first pass, and only when that insert succeeded; the
                        ' key stored is whichever row TorteTecSelectEntityLatest returns at that
                        ' moment, and later tax years don't change it.
                        rcolLUTaxYears = New clsLUTaxYears
                        ' Select the latest TaxYear record.
                        If gobjVELRERIX.TorteTecSelectEntityLatest("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUTaxYears) Then
                            ' Tax year record selected.
                            gobjGlobalData.PKLUTaxYear = rcolLUTaxYears(1).PKLUTaxYear
                        End If
                    End If
                End If
            Next intTaxYear
        End With

        robjLUTaxYear = Nothing

        WriteToFile("Populate Tax Years", PopulateLookupTableTaxYear, "")

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateLookupTableTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the pension scheme types, pairing each description with the flag string at the same
    ''' index to set MainPension and AdditionalPension.
    ''' </summary>
    Public Function PopulateLookupTablePensionSchemeType() As Boolean

        On Error GoTo ErrorHandler

        Dim colPensionSchemeType As Collection = New Collection
        Dim colFlags As Collection = New Collection
        Dim intNo As Integer
        Dim intPredefinedPensionSchemeType As Integer
        Dim robjLUPensionSchemeType As clsLUPensionSchemeType

        With colPensionSchemeType
            .Add("(None)")
            .Add("A - (COSR) C/out Salary Related")
            .Add("B - (CISR) NOT C/out Salary Related")
            .Add("C - (COMP) NI Rebate value only")
            .Add("D - (COMP) NI Rebate + add'l contributions")
            .Add("E - (COMP) NI Rebate OR add'l contributions")
            .Add("F - (AVC) Additional Voluntary Contributions")
            .Add("G - (FSAVC) Free Standing AVC") '20/03/2000
            .Add("H - (PPP) Personal Pension Plan") '20/03/2000
            .Add("I - (SHP) Stake Holder Pension") '20/03/2000
        End With

        ' The flags match the ten descriptions above by position, so both lists must keep the same
        ' length and order; "M" marks a main scheme and "A" an additional one.
        With colFlags
            .Add("MA")
            .Add("M")
            .Add("M")
            .Add("M")
            .Add("M")
            .Add("M")
            .Add("A")
            .Add("A")					' FLAG as Employee only,
            ' want to think out about scheme selection
            ' when modifying Employee record.
            .Add("MA")
            .Add("MA") '20/03/2000
        End With

        intPredefinedPensionSchemeType = 0

        robjLUPensionSchemeType = New clsLUPensionSchemeType

        With robjLUPensionSchemeType
            For intNo = 1 To colPensionSchemeType.Count()
                intPredefinedPensionSchemeType = intPredefinedPensionSchemeType + 1
                .SortOrder = intPredefinedPensionSchemeType
                .Modifiable = False
                .Description = colPensionSchemeType(intNo)
                ' InStr returns 0 when the letter is absent. "MA" sets both flags, "M" sets
                ' MainPension only and "A" sets AdditionalPension only, so entry 7, the AVC line,
                ' is additional only.
                .MainPension = (InStr(colFlags(intNo), "M") > 0)
                .AdditionalPension = (InStr(colFlags(intNo), "A") > 0)
                ' Same accumulation as the title table: all rows are attempted, and any failure
                ' leaves the result False.
                PopulateLookupTablePensionSchemeType = gobjVELRERIX.TorteTecInsertEntity("LUPensionSchemeType", robjLUPensionSchemeType) And (intNo = 1 Or PopulateLookupTablePensionSchemeType)
            Next
        End With

        robjLUPensionSchemeType = Nothing
        colPensionSchemeType = Nothing

        WriteToFile("Populate Pension Scheme Types", PopulateLookupTablePensionSchemeType, "")

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateLookupTablePensionSchemeType"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Inserts the issuing bodies and hands back, through the ByRef parameters, the keys of the
    ''' Court, Agency and Authority rows for PopulateLookupAEO to use.
    ''' </summary>
    Public Function PopulateLookupAEOIssuingBody(ByRef rlngPKCourtAEOIssuingBody As Integer, ByRef rlngPKAgencyAEOIssuingBody As Integer, ByRef rlngPKAuthorityAEOIssuingBody As Integer) As Boolean

        On Error GoTo ErrorHandler

        Dim colAEOIssuingBodys As clsLUAEOIssuingBodys
        Dim colAEOIssuingBody As Collection = New Collection
        Dim intNo As Integer
        Dim robjLUAEOIssuingBody As clsLUAEOIssuingBody
        Dim blnInserted As Boolean

        ' NEW 2003
        ' Populate AEO Issuing Body Lookup Table

        With colAEOIssuingBody
            .Add("(None)")
            .Add("Court")
            .Add("Agency")
            .Add("Authority")
            .Add("Court/Creditor")
        End With

        ' Starts True; a failed insert or a failed read-back turns it False, but the loop goes on.
        robjLUAEOIssuingBody = New clsLUAEOIssuingBody
        PopulateLookupAEOIssuingBody = True

        With robjLUAEOIssuingBody
            ' Loop through the collection of AEO Issuing Bodys
            For intNo = 1 To colAEOIssuingBody.Count
                ' Update the AEO Issuing Body details.
                .AEOIssuingBody = colAEOIssuingBody(intNo)
                ' Insert the AEO Issuing Body record.
                blnInserted = gobjVELRERIX.TorteTecInsertEntity("LUAEOIssuingBody", robjLUAEOIssuingBody)
                If Not blnInserted Then PopulateLookupAEOIssuingBody = False
                ' Select the AEO Issuing Body record just entered.
                colAEOIssuingBodys = New clsLUAEOIssuingBodys
                ' The latest row is read back after every insert, even a failed one, and only its
                ' first item is used for the key.
                If Not gobjVELRERIX.TorteTecSelectEntityLatest("LUAEOIssuingBody", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, colAEOIssuingBodys) Then
                    PopulateLookupAEOIssuingBody = False
                End If
                ' Update record of private key reference
                If blnInserted Then
                ' Keys are taken only when this pass's insert succeeded, so a failed body leaves
                ' its parameter as the caller passed it; "(None)" and "Court/Creditor" are
                ' inserted, but no key is returned for them.
                Select Case colAEOIssuingBody(intNo)
                    Case "Court"
                        rlngPKCourtAEOIssuingBody = colAEOIssuingBodys.Item(1).PKLUAEOIssuingBody
                    Case "Agency"
                        rlngPKAgencyAEOIssuingBody = colAEOIssuingBodys.Item(1).PKLUAEOIssuingBody
                    Case "Authority"
                        ' Main authority.
                        rlngPKAuthorityAEOIssuingBody = colAEOIssuingBodys.Item(1).PKLUAEOIssuingBody
                End Select
                End If
            Next
        End With


        robjLUAEOIssuingBody = Nothing
        colAEOIssuingBody = Nothing

        WriteToFile("Populate AEO Issuing Bodies", PopulateLookupAEOIssuingBody, "")

        Exit Function

ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateLookupAEOIssuingBody"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Inserts the eleven AEO types. The three collections are read by the same index, so a row's
    ''' issuing-body key, description and CFDeficit all come from the same position.
    ''' </summary>
    Public Function PopulateLookupAEO(ByVal vlngPKCourtAEOIssuingBody As Integer, ByVal vlngPKAgencyAEOIssuingBody As Integer, ByVal vlngPKAuthorityAEOIssuingBody As Integer) As Boolean

        On Error GoTo ErrorHandler

        Dim colAEOIssuingBodys As Collection = New Collection
        Dim colAEODescription As Collection = New Collection
        Dim colCFDeficit As Collection = New Collection
        Dim intNo As Integer
        Dim lngPKLUAEO As Integer
        Dim robjLUAEO As clsLUAEO

        ' Positions 6 and 7 get the authority key, position 8 gets the agency key, and every other
        ' position gets the court key.
        With colAEOIssuingBodys
            ' NEW 20/06/2005 Prior 2004 - 2005
            .Add(vlngPKCourtAEOIssuingBody)
            ' NEW 20/06/2005
            .Add(vlngPKCourtAEOIssuingBody)
            .Add(vlngPKCourtAEOIssuingBody)
            .Add(vlngPKCourtAEOIssuingBody)
            .Add(vlngPKCourtAEOIssuingBody)
            .Add(vlngPKAuthorityAEOIssuingBody)
            .Add(vlngPKAuthorityAEOIssuingBody)
            .Add(vlngPKAgencyAEOIssuingBody)
            .Add(vlngPKCourtAEOIssuingBody)
            .Add(vlngPKCourtAEOIssuingBody)
            .Add(vlngPKCourtAEOIssuingBody)
        End With

        With colAEODescription
            ' NEW 20/06/2005 Prior 2004 - 2005
            .Add("PAE0 - Priority AEO")
            .Add("CPAEO - Consolidated Priority AEO")
            .Add("NPAEO - Non-Priority AEO")
            .Add("CNPAEO - Consolidated non-priority AEO")
            ' NEW 20/06/2005
            .Add("AE on AOS - Attachment of Earnings on an Admin Order")
            .Add("CCAEO - Community Charge AEO")
            .Add("CTAEO - Council tax AEO")
            .Add("DEO - Child Support Deduction from Earnings order")
            .Add("SEA - Scottish Earnings Arrestment Order")
            .Add("SCMA - Scottish Current Maintenance Arrestment Order")
            .Add("SCAO - Scottish Conjoined Arrestment Order")
            ' NEW 20/06/2005
        End With

        ' CFDeficit is True only at positions 1, 2 and 8: the priority order, the consolidated
        ' priority order and the child support order.
        With colCFDeficit
            .Add(True)
            .Add(True)
            .Add(False)
            .Add(False)
            .Add(False)
            .Add(False)
            .Add(False)
            .Add(True)
            .Add(False)
            .Add(False)
            .Add(False)
        End With

        ' Counter supplying SortOrder values 1 to 11.
        lngPKLUAEO = 0

        robjLUAEO = New clsLUAEO

        With robjLUAEO
            For intNo = 1 To colAEOIssuingBodys.Count()
                lngPKLUAEO = lngPKLUAEO + 1
                .SortOrder = lngPKLUAEO
                .FKLUAEOIssuingBody = colAEOIssuingBodys(intNo)
                .Description = colAEODescription(intNo)
                .CFDeficit = colCFDeficit(intNo)
                ' Same accumulation: every AEO row is attempted, and the result is True only if
                ' all eleven inserts succeeded.
                PopulateLookupAEO = gobjVELRERIX.TorteTecInsertEntity("LUAEO", robjLUAEO) And (intNo = 1 Or PopulateLookupAEO)
            Next intNo
        End With

        colAEOIssuingBodys = Nothing
        colAEODescription = Nothing
        colCFDeficit = Nothing

        WriteToFile("Populate AEOs", PopulateLookupAEO, "")

        Exit Function

' The error is re-raised to PopulateStandardLookupTables, which stops there; its own handler keeps
' this more specific source, because it only replaces a source equal to the application title.
ErrorHandler:
        With Err
            If UCase$(.Source) = UCase$(My.Application.Info.Title) Then
                .Source = "modTarget.PopulateLookupAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
