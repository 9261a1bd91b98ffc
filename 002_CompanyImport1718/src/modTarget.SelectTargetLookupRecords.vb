' Loads the target database's lookup tables and general ledger into collections supplied by the
' caller, using the shared gobjVELRERIX data object, and inserts LUVPDBName rows.
' SelectTargetLookupRecords calls each single-table loader in a fixed order. Each collection is
' passed ByRef, so a loader given Nothing can create one and hand it back. The tax-year loader
' also writes the first returned tax year's key into gobjGlobalData, and the period-week selector
' reuses that loader to find the 2017-2018 tax year. Every function re-raises errors after tagging
' them with its own name when they came from this application.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports DORVAVO
Imports VELRERIX
Imports BELDAVO
Imports GalneRen1718

Partial Module modTarget

    '''******************************************************************************
    '''* Name: InsertLUVPDBNameRecord
    '''*
    '''* Description: Main function to insert LUVPDBName record.
    '''*******************************************************************************
    Function InsertLUVPDBNameRecord(ByRef robjLUVPDBName As clsLUVPDBName) As Boolean
        ' Any runtime error from here on jumps to ErrLabel, so the function either returns a
        ' Boolean or raises; it never turns an exception into False.
        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        ' blnOK holds the insert result and later the read-back result, so the value returned is
        ' False if either step fails.
        blnOK = gobjVELRERIX.TorteTecInsertEntity("LUVPDBName", robjLUVPDBName, -1)

        ' The insert outcome is logged whether it succeeded or not, and before the key is read
        ' back.
        WriteToFile("Insert LUVPDBName", blnOK, "")

        If blnOK Then
            Dim objLUVPDBNames As New clsLUVPDBNames

            ' The key is read back only after a successful insert. Item 1 of the collection filled
            ' by TorteTecSelectEntityLatest is taken to be the row just inserted.
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("LUVPDBName", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, objLUVPDBNames)

            If blnOK Then
                ' Copying the key into the caller's ByRef object is how the new primary key
                ' reaches the caller; if the read-back fails, the object keeps whatever key it
                ' already had.
                robjLUVPDBName.PKLUVPDBName = objLUVPDBNames(1).PKLUVPDBName
                ' The temporary collection is emptied and released; only the key value outlives
                ' this block.
                objLUVPDBNames.Clear()
            End If
            objLUVPDBNames = Nothing
        End If

        InsertLUVPDBNameRecord = blnOK

        Exit Function
ErrLabel:
        With Err
            ' Errors whose Source equals this application's title (compared case-insensitively)
            ' are renamed to this module and function, so the report shows where they arose;
            ' errors from other components keep their own Source. Number and description are
            ' raised again unchanged, so the caller's handler sees the same error.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.InsertLUVPDBNameRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetGLRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetGLRecords(ByRef rcolGeneralLedgers As clsGeneralLedgers) As Boolean
        On Error GoTo ErrLabel

        ' Returns whatever TorteTecSelectEntities returns. Unlike the lookup loaders, this does not
        ' create the collection when Nothing is passed.
        SelectTargetGLRecords = gobjVELRERIX.TorteTecSelectEntities("GeneralLedger", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolGeneralLedgers, Nothing)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetGLRecords"
            End If
            ' Same re-raise pattern as InsertLUVPDBNameRecord; no cleanup is needed because
            ' nothing is created here.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLookupRecords
    '''*
    '''* Description: select lookup records into collections.
    '''* Pass back the collections for return to the client.
    '''*******************************************************************************
    Function SelectTargetLookupRecords(ByRef rcolLUNICodes As clsLUNICodes, ByRef rcolLUPayFrequencys As clsLUPayFrequencys, ByRef rcolLUPaymentMethods As clsLUPaymentMethods, ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, ByRef rcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes, ByRef rcolLUTaxYears As clsLUTaxYears, ByRef rcolLUTitles As clsLUTitles, ByRef rcolLUBACSFileFormats As clsLUBACSFileFormats, ByRef rcolLUVPDBNames As clsLUVPDBNames, ByRef rcolLUAEOs As clsLUAEOs, ByRef rcolLUAEODeductions As clsLUAEODeductions, ByRef rcolLUAEOIssuingBodys As clsLUAEOIssuingBodys) As Boolean
        ' The handler is armed first, so the first loader that raises stops the whole sequence and
        ' the remaining collections are not loaded.
        On Error GoTo ErrLabel

        ' The loaders' Boolean results are discarded, so a loader that returns False does not stop
        ' the sequence or change the True returned below. A collection passed as Nothing comes
        ' back as a new one because every parameter is ByRef.
        SelectTargetLUNICodeRecords(rcolLUNICodes)
        SelectTargetLUPayFrequencyRecords(rcolLUPayFrequencys)
        SelectTargetLUPaymentMethodRecords(rcolLUPaymentMethods)
        SelectTargetLUPayrollStatusRecords(rcolLUPayrollStatuss)
        SelectTargetLUPensionSchemeTypeRecords(rcolLUPensionSchemeTypesMain, rcolLUPensionSchemeTypesAdd)
        ' This loader also sets gobjGlobalData.PKLUTaxYear, so calling SelectTargetLookupRecords
        ' changes shared state as well as filling collections.
        SelectTargetLUTaxYearRecords(rcolLUTaxYears)
        SelectTargetLUTitleRecords(rcolLUTitles)
        SelectTargetLUBACSFileFormatRecords(rcolLUBACSFileFormats)
        SelectTargetLUVPDBNameRecords(rcolLUVPDBNames)
        SelectTargetLUAEORecords(rcolLUAEOs)
        SelectTargetLUAEODeductionRecords(rcolLUAEODeductions)
        SelectTargetLUAEOIssuingBodyRecords(rcolLUAEOIssuingBodys)

        ' True means only that no loader raised an error. Return leaves before ErrLabel, so the
        ' handler below runs only after an error.
        Return True

ErrLabel:
        With Err
            ' An error raised inside one of the loaders already has that loader's name as Source,
            ' so this test fails and the loader's name is kept; only errors still tagged with the
            ' application title get this function's name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLookupRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

        Exit Function
    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUNICodeRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUNICodeRecords(ByRef rcolLUNICodes As clsLUNICodes) As Boolean
        On Error GoTo ErrLabel

        ' A Nothing argument is replaced with a new collection, which reaches the caller through
        ' the ByRef parameter; an existing collection is passed to the query as given.
        If rcolLUNICodes Is Nothing Then
            rcolLUNICodes = New clsLUNICodes
        End If

        ' Both flags are False here, as in every single-query loader in this module; only the
        ' pension scheme type loader passes True for one of them.
        SelectTargetLUNICodeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUNICodes,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUNICodeRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUPayFrequencyRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUPayFrequencyRecords(ByRef rcolLUPayFrequencys As clsLUPayFrequencys) As Boolean
        On Error GoTo ErrLabel

        ' Same Nothing-to-new-collection rule as the LUNICode loader, so callers may pass either
        ' an empty variable or their own collection.
        If rcolLUPayFrequencys Is Nothing Then
            rcolLUPayFrequencys = New clsLUPayFrequencys
        End If

        ' Reads every field of the LUPayFrequency entity; the lookup's Boolean result becomes the
        ' return value unchanged.
        SelectTargetLUPayFrequencyRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUPayFrequencys,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUPayFrequencyRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    '''******************************************************************************
    '''* Name: SelectTargetLUPaymentMethodRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUPaymentMethodRecords(ByRef rcolLUPaymentMethods As clsLUPaymentMethods) As Boolean
        On Error GoTo ErrLabel

        ' A new collection is created only when none is supplied, and it is handed back through
        ' the ByRef parameter.
        If rcolLUPaymentMethods Is Nothing Then
            rcolLUPaymentMethods = New clsLUPaymentMethods
        End If

        ' Reads every field of LUPaymentMethod with both flags False and returns the lookup's
        ' result as is.
        SelectTargetLUPaymentMethodRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUPaymentMethods,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUPaymentMethodRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUPayrollStatusRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUPayrollStatusRecords(ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss) As Boolean
        On Error GoTo ErrLabel

        ' Same rule: Nothing becomes a new collection that the caller receives back.
        If rcolLUPayrollStatuss Is Nothing Then
            rcolLUPayrollStatuss = New clsLUPayrollStatuss
        End If

        ' Reads LUPayrollStatus with all fields and both flags False; the result is returned
        ' without further checks.
        SelectTargetLUPayrollStatusRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayrollStatus", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUPayrollStatuss,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUPayrollStatusRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUPensionSchemeTypeRecords
    '''*
    '''* Description: select records into collections.
    '''* Pass back the collections for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUPensionSchemeTypeRecords(ByRef rcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, ByRef rcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes) As Boolean
        On Error GoTo ErrLabel

        ' The two collections are checked separately, so the caller may supply one, both or
        ' neither.
        If rcolLUPensionSchemeTypesMain Is Nothing Then
            rcolLUPensionSchemeTypesMain = New clsLUPensionSchemeTypes
        End If

        If rcolLUPensionSchemeTypesAdd Is Nothing Then
            rcolLUPensionSchemeTypesAdd = New clsLUPensionSchemeTypes
        End If


        ' The Main collection is filled from LUPensionSchemeType with the first flag True. The Add
        ' collection is filled from the same entity with the second flag True, so the two
        ' collections come from one table under different flag settings. Because VB's And does not
        ' short-circuit, the second query runs even when this one returns False.
        SelectTargetLUPensionSchemeTypeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUPensionSchemeTypesMain,True, False)

        ' This assignment combines both results, so the function returns True only when both
        ' queries succeed.
        SelectTargetLUPensionSchemeTypeRecords = SelectTargetLUPensionSchemeTypeRecords And gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUPensionSchemeTypesAdd,False, True)


        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUPensionSchemeTypeRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUTaxYearRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUTaxYearRecords(ByRef rcolLUTaxYears As clsLUTaxYears) As Boolean
        On Error GoTo ErrLabel

        ' Nothing becomes a new collection, as in the other loaders;
        ' SelectTargetPeriodWeekRecordsForCurrentTaxYear relies on this by passing its own
        ' instance.
        If rcolLUTaxYears Is Nothing Then
            rcolLUTaxYears = New clsLUTaxYears
        End If


        ' The lookup's result is stored as the return value, and the next line runs whatever that
        ' result is.
        SelectTargetLUTaxYearRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUTaxYears,False, False)
        
        ' The first tax year in the collection supplies the shared gobjGlobalData.PKLUTaxYear, so
        ' the stored key depends on the order in which the lookup returns rows. Any error raised
        ' by reading item 1 goes to ErrLabel and is re-raised with this function's name.
        gobjGlobalData.PKLUTaxYear = rcolLUTaxYears(1).PKLUTaxYear


        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUTaxYearRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUTitleRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUTitleRecords(ByRef rcolLUTitles As clsLUTitles) As Boolean
        On Error GoTo ErrLabel

        ' A Nothing argument is replaced with a new collection that the caller receives back.
        If rcolLUTitles Is Nothing Then
            rcolLUTitles = New clsLUTitles
        End If


        ' Reads every LUTitle field with both flags False and returns the lookup's result
        ' unchanged.
        SelectTargetLUTitleRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUTitles,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUTitleRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetPeriodWeekRecordsForCurrentTaxYear
    '''*
    '''* Description: obtain the Period Week records for the current Tax Year.
    '''*******************************************************************************
    Function SelectTargetPeriodWeekRecordsForCurrentTaxYear(ByRef rcolPeriodWeeks As clsPeriodWeeks) As Boolean
        ' An Integer starts at 0, so if no tax year matches below, 0 is passed as the foreign key.
        Dim lngFKTaxYear As Integer

        On Error GoTo ErrLabel

        '   determine current Tax Year
        Dim objLUTaxYears As New clsLUTaxYears

        ' Reusing the tax-year loader also sets gobjGlobalData.PKLUTaxYear to the first returned
        ' year's key, as a side effect of this call.
        SelectTargetLUTaxYearRecords(objLUTaxYears)

        For Each objLUTaxYear As clsLUTaxYear In objLUTaxYears.CollectionObj
            ' The expression 2017 & "-" & 2018 concatenates to the text "2017-2018", so only a
            ' TaxYear equal to that string matches, and Exit For keeps the first match.
            If objLUTaxYear.TaxYear = 2017 & "-" & 2018 Then
                lngFKTaxYear = objLUTaxYear.PKLUTaxYear
                Exit For
            End If
        Next

        ' The caller may pass Nothing and receive a new collection through the ByRef parameter.
        If rcolPeriodWeeks Is Nothing Then
            rcolPeriodWeeks = New clsPeriodWeeks
        End If

        ' Selects the PeriodWeek rows whose LUTaxYear foreign key equals the key found above and
        ' returns that call's Boolean result.
        SelectTargetPeriodWeekRecordsForCurrentTaxYear = gobjVELRERIX.TorteTecSelectEntityByFK("PeriodWeek", "LUTaxYear", lngFKTaxYear, rcolPeriodWeeks, "")

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetPeriodWeekRecordsForCurrentTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUBACSFileFormatRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUBACSFileFormatRecords(ByRef rcolLUBACSFileFormats As clsLUBACSFileFormats) As Boolean
        On Error GoTo ErrLabel

        ' Nothing becomes a new collection, handed back through the ByRef parameter.
        If rcolLUBACSFileFormats Is Nothing Then
            rcolLUBACSFileFormats = New clsLUBACSFileFormats
        End If


        ' Reads every LUBACSFileFormat field with both flags False and returns the result as is.
        SelectTargetLUBACSFileFormatRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUBACSFileFormats,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUBACSFileFormatRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUVPDBNameRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUVPDBNameRecords(ByRef rcolLUVPDBNames As clsLUVPDBNames) As Boolean
        On Error GoTo ErrLabel

        ' Same rule: a missing collection is created here and passed back.
        If rcolLUVPDBNames Is Nothing Then
            rcolLUVPDBNames = New clsLUVPDBNames
        End If


        ' Reads the LUVPDBName entity that InsertLUVPDBNameRecord writes to, so rows inserted
        ' earlier appear in this collection.
        SelectTargetLUVPDBNameRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUVPDBName", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUVPDBNames,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUVPDBNameRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUAEORecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUAEORecords(ByRef rcolLUAEOs As clsLUAEOs) As Boolean
        On Error GoTo ErrLabel

        ' A Nothing argument is replaced by a new collection that the caller receives back.
        If rcolLUAEOs Is Nothing Then
            rcolLUAEOs = New clsLUAEOs
        End If


        ' Reads every LUAEO field with both flags False; the Boolean result is returned without
        ' further checks.
        SelectTargetLUAEORecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUAEO", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUAEOs,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUAEORecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUAEODeductionRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUAEODeductionRecords(ByRef rcolLUAEODeductions As clsLUAEODeductions) As Boolean
        On Error GoTo ErrLabel

        ' A new collection is created only when the caller supplies none.
        If rcolLUAEODeductions Is Nothing Then
            rcolLUAEODeductions = New clsLUAEODeductions
        End If


        ' Reads LUAEODeduction with all fields and both flags False, returning the lookup's result
        ' unchanged.
        SelectTargetLUAEODeductionRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUAEODeduction", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUAEODeductions,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUAEODeductionRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    '''******************************************************************************
    '''* Name: SelectTargetLUAEOIssuingBodyRecords
    '''*
    '''* Description: select records into collection.
    '''* Pass back the collection for return to the client.
    '''*******************************************************************************
    Function SelectTargetLUAEOIssuingBodyRecords(ByRef rcolLUAEOIssuingBodys As clsLUAEOIssuingBodys) As Boolean
        On Error GoTo ErrLabel

        ' Same Nothing-to-new-collection rule as the other loaders; this is the last loader
        ' SelectTargetLookupRecords calls.
        If rcolLUAEOIssuingBodys Is Nothing Then
            rcolLUAEOIssuingBodys = New clsLUAEOIssuingBodys
        End If


        ' Reads every LUAEOIssuingBody field with both flags False and returns the lookup's result
        ' as is.
        SelectTargetLUAEOIssuingBodyRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUAEOIssuingBody", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAll, rcolLUAEOIssuingBodys,False, False)

        Exit Function
ErrLabel:
        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modTarget.SelectTargetLUAEOIssuingBodyRecords"
            End If
            ' As in the other handlers, the error is raised again with its original number and
            ' description.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
