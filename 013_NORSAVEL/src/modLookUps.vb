''' <summary>
''' Loads reference and entity collections through the shared data-access object gobjVELRERIX, and
''' turns imported text or codes into primary keys by scanning those collections. Most Select
''' functions create the caller's collection when it is Nothing, fill it, and return the data
''' layer's Boolean. The Identify functions take a collection already filled by a Select function
''' plus an input value. They set a ByRef key to -1 first and overwrite it on a match; many
''' lookup-table versions fall back to the first record's key and return False. A few Return
''' functions map fixed codes or letters to pay text. Runtime errors are re-raised to the caller,
''' with the source relabelled to the function's name when it carries the generic application
''' source.
''' </summary>
Module modLookUps

	''' <summary>
	''' Name of this module, the same prefix each error handler puts in front of the function name
	''' when it relabels an error source.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "modLookUps"

    ''' <summary>
    ''' Fills rcolLUBanks with the LUBank lookup rows and returns the data layer's success flag. The
    ''' parameter is ByRef, so a caller passing Nothing gets the newly created collection back,
    ''' while an existing collection is handed to the query as it is. The result feeds
    ''' IdentifyLuBankRecord.
    ''' </summary>
    Public Function SelectLUBankRecords(ByRef rcolLUBanks As VELRERIX.clsLUBanks) As Boolean

        ' Any runtime error below jumps to PROC_ERR; the same handler layout repeats in every
        ' function of this module.
        On Error GoTo PROC_ERR
    
		If rcolLUBanks Is Nothing Then
			rcolLUBanks = New VELRERIX.clsLUBanks
		End If
				
		' Both trailing Boolean flags are False here, as in every lookup load except the pension
		' scheme one, which is the only place they are set.
		SelectLUBankRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBank", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUBanks, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		' Err is copied into a local ErrObject so its Source can be rewritten before the error is
		' raised again.
		objPError = Err
		
        ' UCase makes the test case-insensitive, so any casing of the generic source is relabelled
        ' with this function's name; errors arriving with any other source keep it unchanged.
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUBankRecords"
        End If
        
        ' Raising inside the handler passes the error, with its original number and description,
        ' up to the calling procedure, so on this path the caller gets an error instead of a
        ' Boolean.
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads the LUNICode lookup the same way; IdentifyLUNICodeRecord scans a collection filled by
    ''' this call and needs at least one row for its fallback.
    ''' </summary>
    Public Function SelectLUNICodeRecords(ByRef rcolLUNICodes As VELRERIX.clsLUNICodes) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolLUNICodes Is Nothing Then
			rcolLUNICodes = New VELRERIX.clsLUNICodes
		End If
				
		SelectLUNICodeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUNICode", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUNICodes, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUNICodeRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads the LUPayFrequency lookup; IdentifyLUPayFrequencyRecord expects a collection filled
    ''' this way, with at least one row for its default.
    ''' </summary>
    Public Function SelectLUPayFrequencyRecords(ByRef rcolLUPayFrequencys As VELRERIX.clsLUPayFrequencys) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolLUPayFrequencys Is Nothing Then
			rcolLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
		End If
				
		SelectLUPayFrequencyRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUPayFrequencys, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUPayFrequencyRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every BankAccount row through the general entity query rather than the lookup query.
    ''' No filter object is passed (Nothing) and no sort order is requested, so rows arrive in the
    ''' data layer's order. That order matters, because IdentifyBankAccountRecord and
    ''' IdentifyBlankBankAccountRecord take the first match they meet.
    ''' </summary>
    Public Function SelectBankAccountRecords(ByRef rcolBankAccounts As VELRERIX.clsBankAccounts) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolBankAccounts Is Nothing Then
			rcolBankAccounts = New VELRERIX.clsBankAccounts
		End If
				
		SelectBankAccountRecords = gobjVELRERIX.TorteTecSelectEntities("BankAccount", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolBankAccounts, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectBankAccountRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Fills rcolBankAccounts through a dedicated company-scoped query keyed by vlngPKCompany,
	''' instead of the unfiltered BankAccount load above. Which rows qualify is decided inside that
	''' data-layer call. The collection is still created here when the caller passes Nothing.
	''' </summary>
	Public Function SelectBankAccountforCompanyRecords(ByRef rcolBankAccounts As VELRERIX.clsBankAccounts, ByVal vlngPKCompany As Integer) As Boolean

		On Error GoTo PROC_ERR
		
		If rcolBankAccounts Is Nothing Then
			rcolBankAccounts = New VELRERIX.clsBankAccounts
		End If
		
		SelectBankAccountforCompanyRecords = gobjVELRERIX.TorteTecSelectEmployeeBankAccountsForCompany(vlngPKCompany, rcolBankAccounts)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelecBankAccountforCompanyRecords"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
    ''' <summary>
    ''' Loads the LUPaymentMethod lookup used by IdentifyLUPaymentMethodRecord, whose fallback reads
    ''' Item(1) and so needs at least one row.
    ''' </summary>
    Public Function SelectLUPaymentMethodRecords(ByRef rcolLUPaymentMethods As VELRERIX.clsLUPaymentMethods) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolLUPaymentMethods Is Nothing Then
			rcolLUPaymentMethods = New VELRERIX.clsLUPaymentMethods
		End If
				
		SelectLUPaymentMethodRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUPaymentMethods, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUPaymentMethodRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads the LUPayrollStatus lookup. IdentifyEmployeeRecordByStaffNo calls this itself with a
    ''' fresh collection every time it runs, so each employee lookup costs one status query.
    ''' </summary>
    Public Function SelectLUPayrollStatusRecords(ByRef rcolLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolLUPayrollStatuss Is Nothing Then
			rcolLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
		End If
				
		SelectLUPayrollStatusRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayrollStatus", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUPayrollStatuss, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUPayrollStatusRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Fills two separate pension scheme type collections from the same LUPensionSchemeType lookup,
    ''' using different flag pairs.
    ''' </summary>
    Public Function SelectLUPensionSchemeTypeRecords(ByRef rcolLUPensionSchemeTypesMain As VELRERIX.clsLUPensionSchemeTypes, ByRef rcolLUPensionSchemeTypesAdd As VELRERIX.clsLUPensionSchemeTypes) As Boolean

        On Error GoTo PROC_ERR
    
		' Each collection is checked and created on its own, so a caller may pass one existing
		' collection and one Nothing.
		If rcolLUPensionSchemeTypesMain Is Nothing Then
			rcolLUPensionSchemeTypesMain = New VELRERIX.clsLUPensionSchemeTypes
		End If
		If rcolLUPensionSchemeTypesAdd Is Nothing Then
			rcolLUPensionSchemeTypesAdd = New VELRERIX.clsLUPensionSchemeTypes
		End If
				
		' The two calls differ only in the last two Boolean flags: (True, False) fills Main and
		' (False, True) fills Add. How those flags narrow the rows is decided by the data layer.
		SelectLUPensionSchemeTypeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUPensionSchemeTypesMain, True, False)
		' This assignment overwrites the first call's result, so the function reports only the Add
		' load's outcome; a False from the Main load is not visible to the caller.
		SelectLUPensionSchemeTypeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUPensionSchemeTypesAdd, False, True)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUPensionSchemeTypeRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads the LUTaxYear lookup scanned by IdentifyLUTaxYearRecord, whose default reads the first
    ''' row.
    ''' </summary>
    Public Function SelectLUTaxYearRecords(ByRef rcolLUTaxYears As VELRERIX.clsLUTaxYears) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolLUTaxYears Is Nothing Then
			rcolLUTaxYears = New VELRERIX.clsLUTaxYears
		End If
				
		SelectLUTaxYearRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUTaxYears, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUTaxYearRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
    ''' <summary>
    ''' Loads the LUTitle lookup scanned by IdentifyLUTitleRecord.
    ''' </summary>
    Public Function SelectLUTitleRecords(ByRef rcolLUTitles As VELRERIX.clsLUTitles) As Boolean

        On Error GoTo PROC_ERR

        If rcolLUTitles Is Nothing Then
            rcolLUTitles = New VELRERIX.clsLUTitles
        End If

        SelectLUTitleRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUTitles, False, False)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUTitleRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads the LUSender lookup scanned by IdentifyLUSenderRecord.
    ''' </summary>
    Public Function SelectLUSenderRecords(ByRef rcolLUSenders As VELRERIX.clsLUSenders) As Boolean

        On Error GoTo PROC_ERR
    
		If rcolLUSenders Is Nothing Then
			rcolLUSenders = New VELRERIX.clsLUSenders
		End If
				
		SelectLUSenderRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUSender", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUSenders, False, False)
		
PROC_EXIT:
        
		Exit Function
	
PROC_ERR:
		
        Dim objPError As ErrObject
        
		objPError = Err
		
        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUSenderRecords"
        End If
        
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Loads the LUBACSFileFormat lookup scanned by IdentifyLUBACSFileFormat.
	''' </summary>
	Public Function SelectLUBACSFileFormatRecords(ByRef rcolLUBACSFileFormats As VELRERIX.clsLUBACSFileFormats) As Boolean
		
		On Error GoTo PROC_ERR
		
		If rcolLUBACSFileFormats Is Nothing Then
			rcolLUBACSFileFormats = New VELRERIX.clsLUBACSFileFormats
		End If
		
		SelectLUBACSFileFormatRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUBACSFileFormats, False, False)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectLUBACSFileFormatRecords"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Loads the LUVPDBName lookup scanned by IdentifyLUVPDBNameRecord, which has no first-row
	''' default, so an empty result only leads to misses there.
	''' </summary>
	Public Function SelectLUVPDBNameRecords(ByRef rcolLUVPDBNames As VELRERIX.clsLUVPDBNames) As Boolean

		On Error GoTo PROC_ERR
		
		If rcolLUVPDBNames Is Nothing Then
			rcolLUVPDBNames = New VELRERIX.clsLUVPDBNames
		End If
		
		SelectLUVPDBNameRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUVPDBName", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUVPDBNames, False, False)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectLUVPDBNameRecords"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Resolves a general ledger code to its key within vcolGeneralLedgers. A non-blank code is
	''' matched directly. A blank code first looks for a ledger with a blank code, then asks the
	''' data layer for the company's 'none' ledger. vlngPKCompany is used only on that blank path.
	''' </summary>
	Public Function IdentifyGeneralLedgerRecord(ByVal vlngPKCompany As Integer, ByVal vstrGLCode As String, ByVal vcolGeneralLedgers As VELRERIX.clsGeneralLedgers, ByRef rlngPKGeneralLedger As Integer) As Boolean

		Dim colGeneralLedgers As VELRERIX.clsGeneralLedgers
		Dim objGeneralLedger As VELRERIX.clsGeneralLedger
		Dim intCount As Integer
		Dim strGLCode As String

		On Error GoTo PROC_ERR
		
		' -1 marks 'not found'; it stays unless a match or the blank-code lookup below replaces
		' it.
		rlngPKGeneralLedger = -1
		strGLCode = Trim(vstrGLCode)
		
		' Non-blank code: the loop has no Exit For, so every record is examined and the last one
		' whose GLCode equals the trimmed text wins. The comparison uses plain = with no case
		' folding, unlike the UCase-based lookups elsewhere in this module.
		If strGLCode <> "" Then
			For intCount = 1 To vcolGeneralLedgers.Count
				objGeneralLedger = vcolGeneralLedgers.Item(intCount)
				If objGeneralLedger.GLCode = strGLCode Then
					rlngPKGeneralLedger = objGeneralLedger.PKGeneralLedger
					IdentifyGeneralLedgerRecord = True
				End If
    			objGeneralLedger = Nothing
			Next intCount
		Else
			' Blank code: the same full scan takes the last ledger whose GLCode is also blank, and
			' reports True if one exists.
			For intCount = 1 To vcolGeneralLedgers.Count
				Dim objGeneralLedgerTemp As VELRERIX.clsGeneralLedger
				
				objGeneralLedgerTemp = vcolGeneralLedgers.Item(intCount)
				If objGeneralLedgerTemp.GLCode = strGLCode Then
					rlngPKGeneralLedger = objGeneralLedgerTemp.PKGeneralLedger
					IdentifyGeneralLedgerRecord = True
				End If
    			objGeneralLedgerTemp = Nothing
			Next intCount
			' With no blank-coded ledger in the collection, the key comes from
			' TorteTecSelectPrimaryKeyNone for vlngPKCompany. That call's Boolean is discarded, so
			' this path returns False even when the call writes a key into rlngPKGeneralLedger.
			If rlngPKGeneralLedger = -1 Then
				Call gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, rlngPKGeneralLedger)
			End If
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyGeneralLedgerRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Picks the NI code record for an imported code, defaulting to the first record with a False
	''' result when nothing matches.
	''' </summary>
	Public Function IdentifyLUNICodeRecord(ByVal vstrNICode As String, ByVal vcolLUNICodes As VELRERIX.clsLUNICodes, ByRef rlngPKLUNICode As Integer) As Boolean
		
		Dim objLUNICode As VELRERIX.clsLUNICode
		Dim intCount As Integer
		Dim strText As String
		
		On Error GoTo PROC_ERR
		
		rlngPKLUNICode = - 1
		strText = Trim(vstrNICode)
		
        For intCount = 1 To vcolLUNICodes.Count
            objLUNICode = vcolLUNICodes.Item(intCount)
            ' Only the first character of each stored NICode is compared with the whole trimmed
            ' input, so the input must be a single character to match. For example, 'A' matches a
            ' stored code starting with 'A', but 'AB' never matches and falls through to the
            ' default. No case folding is applied.
            If Left(objLUNICode.NICode, 1) = strText Then
                rlngPKLUNICode = objLUNICode.PKLUNICode
                IdentifyLUNICodeRecord = True
                Exit For
            End If
            objLUNICode = Nothing
        Next intCount

        ' Fallback: the first record's key is returned together with False, so the caller gets a
        ' usable key but can tell it was defaulted. This needs the collection to hold at least one
        ' record.
        If rlngPKLUNICode = -1 Then
            rlngPKLUNICode = vcolLUNICodes.Item(1).PKLUNICode
            IdentifyLUNICodeRecord = False
        End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyLUNICodeRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Returns True for both an exact match and a first-letter match; False comes only from the
    ''' final default to the first record.
    ''' </summary>
    Public Function IdentifyLUPayFrequencyRecord(ByVal vstrPayFrequency As String, ByVal vcolLUPayFrequencys As VELRERIX.clsLUPayFrequencys, ByRef rlngPKLUPayFrequency As Integer) As Boolean

        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim intCount As Integer
        Dim strText As String

        On Error GoTo PROC_ERR

        rlngPKLUPayFrequency = -1
        strText = vstrPayFrequency

        For intCount = 1 To vcolLUPayFrequencys.Count
            objLUPayFrequency = vcolLUPayFrequencys.Item(intCount)
            ' Each record is tested for a case-insensitive exact match and then for the same first
            ' letter. An exact match anywhere wins; otherwise the earliest record sharing the
            ' initial letter is used. The input is not trimmed, so a leading space defeats both
            ' tests.
            If UCase(objLUPayFrequency.PayFrequency) = UCase(strText) Then
                rlngPKLUPayFrequency = objLUPayFrequency.PKLUPayFrequency
                IdentifyLUPayFrequencyRecord = True
                Exit For
            ElseIf rlngPKLUPayFrequency = -1 AndAlso Left(UCase(objLUPayFrequency.PayFrequency), 1) = Left(UCase(strText), 1) Then
                rlngPKLUPayFrequency = objLUPayFrequency.PKLUPayFrequency
                IdentifyLUPayFrequencyRecord = True
            End If
            objLUPayFrequency = Nothing
        Next intCount

        ' Reached only when neither test matched any record; reading Item(1) needs at least one
        ' record.
        If rlngPKLUPayFrequency = -1 Then
            rlngPKLUPayFrequency = vcolLUPayFrequencys.Item(1).PKLUPayFrequency
            IdentifyLUPayFrequencyRecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUPayFrequencyRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Resolves a payroll status name, for example the 'Left' status used by
    ''' IdentifyEmployeeRecordByStaffNo, to its key.
    ''' </summary>
    Public Function IdentifyLUPayrollStatusRecord(ByVal vstrPayrollStatus As String, ByVal vcolLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss, ByRef rlngPKLUPayrollStatus As Integer) As Boolean

        Dim objLUPayrollStatus As VELRERIX.clsLUPayrollStatus
        Dim intCount As Integer
        Dim strText As String

        On Error GoTo PROC_ERR

        rlngPKLUPayrollStatus = -1
        strText = vstrPayrollStatus

        For intCount = 1 To vcolLUPayrollStatuss.Count
            objLUPayrollStatus = vcolLUPayrollStatuss.Item(intCount)
            ' Case-insensitive exact match on the untrimmed input. For example, 'left' matches a
            ' record 'Left', but ' Left' with a leading space does not and falls back to the first
            ' record.
            If UCase(objLUPayrollStatus.PayrollStatus) = UCase(strText) Then
                rlngPKLUPayrollStatus = objLUPayrollStatus.PKLUPayrollStatus
                IdentifyLUPayrollStatusRecord = True
                Exit For
            End If
            objLUPayrollStatus = Nothing
        Next intCount

        If rlngPKLUPayrollStatus = -1 Then
            ' Default to the first status with a False result; callers that ignore the Boolean get
            ' that first key silently.
            rlngPKLUPayrollStatus = vcolLUPayrollStatuss.Item(1).PKLUPayrollStatus
            IdentifyLUPayrollStatusRecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUPayrollStatusRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Resolves a tax year text to its lookup key, defaulting to the first record when the text is
	''' unknown.
	''' </summary>
	Public Function IdentifyLUTaxYearRecord(ByVal vstrUdtTaxYear As String, ByVal vcolLUTaxYears As VELRERIX.clsLUTaxYears, ByRef rlngPKLUTaxYear As Integer) As Boolean
		
		Dim objLUTaxYear As VELRERIX.clsLUTaxYear
		Dim intCount As Integer
		Dim strText As String
		
		On Error GoTo PROC_ERR
		
		rlngPKLUTaxYear = - 1
		strText = Trim(vstrUdtTaxYear)
		
        For intCount = 1 To vcolLUTaxYears.Count
    		objLUTaxYear = vcolLUTaxYears.Item(intCount)
    		' Trimmed input compared to TaxYear with plain =, with no case folding and no partial
    		' matching; the first equal record wins.
    		If objLUTaxYear.TaxYear = strText Then
    			rlngPKLUTaxYear = objLUTaxYear.PKLUTaxYear
    			IdentifyLUTaxYearRecord = True
    			Exit For
    		End If
    		objLUTaxYear = Nothing
		Next intCount
				
        If rlngPKLUTaxYear = -1 Then
            ' Unknown or blank tax years get the first record's key together with a False result.
            rlngPKLUTaxYear = vcolLUTaxYears.Item(1).PKLUTaxYear
            IdentifyLUTaxYearRecord = False
        End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyLUTaxYearRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Resolves a VPDB name to its key. Unlike the other lookup-table functions, a miss has no
    ''' first-record default: the key stays -1 and the result is False.
    ''' </summary>
    Public Function IdentifyLUVPDBNameRecord(ByVal vstrUdtVPDBName As String, ByVal vcolLUVPDBNames As VELRERIX.clsLUVPDBNames, ByRef rlngPKLUVPDBName As Integer) As Boolean

        Dim objLUVPDBName As VELRERIX.clsLUVPDBName
        Dim intCount As Integer
        Dim strText As String

        On Error GoTo PROC_ERR

        rlngPKLUVPDBName = -1
        strText = Trim(vstrUdtVPDBName)

        For intCount = 1 To vcolLUVPDBNames.Count
            objLUVPDBName = vcolLUVPDBNames.Item(intCount)
            ' Trimmed input compared with plain =, with no case folding; the first match in
            ' collection order wins.
            If objLUVPDBName.VPDBName = strText Then
                rlngPKLUVPDBName = objLUVPDBName.PKLUVPDBName
                IdentifyLUVPDBNameRecord = True
                Exit For
            End If
            objLUVPDBName = Nothing
        Next intCount

        If rlngPKLUVPDBName = -1 Then
            IdentifyLUVPDBNameRecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUVPDBNameRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every Company row, unfiltered and unsorted, for the company Identify functions.
    ''' </summary>
    Public Function SelectCompanyRecords(ByRef rcolCompanys As VELRERIX.clsCompanys) As Boolean
		
        On Error GoTo PROC_ERR		
		
		If rcolCompanys Is Nothing Then
			rcolCompanys = New VELRERIX.clsCompanys
		End If
		
		SelectCompanyRecords = gobjVELRERIX.TorteTecSelectEntities("Company", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolCompanys, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectCompanyRecords"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Finds a company by its VPCompanyRef, comparing the trimmed input case-insensitively. The
	''' first match in collection order wins. A miss leaves -1 and returns False, with no default
	''' company.
	''' </summary>
	Public Function IdentifyCompanyRecordByVPCompanyRef(ByVal vstrVPCompanyRef As String, ByVal vcolCompanys As VELRERIX.clsCompanys, ByRef rlngPKCompanyId As Integer) As Boolean
		
		Dim objCompany As VELRERIX.clsCompany
		Dim intCount As Integer
		Dim strText As String
		
		On Error GoTo PROC_ERR
		
		rlngPKCompanyId = - 1
		strText = Trim(vstrVPCompanyRef)
		
        For intCount = 1 To vcolCompanys.Count
            objCompany = vcolCompanys.Item(intCount)
            If UCase(objCompany.VPCompanyRef) = UCase(strText) Then
                rlngPKCompanyId = objCompany.PKCompany
                IdentifyCompanyRecordByVPCompanyRef = True
                Exit For
            End If
            objCompany = Nothing
        Next intCount

        If rlngPKCompanyId = -1 Then
            IdentifyCompanyRecordByVPCompanyRef = False
        End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyCompanyRecordByVPCompanyRef"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Loads every Department row, across all companies, through the general entity query.
    ''' </summary>
    Public Function SelectDepartmentRecords(ByRef rcolDepartments As VELRERIX.clsDepartments) As Boolean

        On Error GoTo PROC_ERR

        If rcolDepartments Is Nothing Then
            rcolDepartments = New VELRERIX.clsDepartments
        End If

        SelectDepartmentRecords = gobjVELRERIX.TorteTecSelectEntities("Department", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolDepartments, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectDepartmentRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Fills rcolDepartments through the company-scoped department query for vlngPKCompany,
	''' suitable for IdentifyDepartmentRecord's per-company mode.
	''' </summary>
	Public Function SelectDepartmentRecordsByCompany(ByRef rcolDepartments As VELRERIX.clsDepartments, ByVal vlngPKCompany As Integer) As Boolean
		
		On Error GoTo PROC_ERR
		
		If rcolDepartments Is Nothing Then
			rcolDepartments = New VELRERIX.clsDepartments
		End If
			
		SelectDepartmentRecordsByCompany = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, rcolDepartments)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectDepartmentRecordsByCompany"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Resolves a department name to its key. With vlngFKCompany left at 0 it searches across all
    ''' companies. With a company it matches within that company only, and can fall back to that
    ''' company's designated 'none' department.
    ''' </summary>
    Public Function IdentifyDepartmentRecord(ByVal vstrDepartment As String, ByVal vcolDepartments As VELRERIX.clsDepartments, ByRef rlngFKDepartment As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean

        Dim objDepartment As VELRERIX.clsDepartment
        Dim lngFKDepartment As Integer
        Dim intCount As Integer
        Dim strDepartment As String

        On Error GoTo PROC_ERR

        IdentifyDepartmentRecord = False
        rlngFKDepartment = -1
        strDepartment = Trim(vstrDepartment)

        ' vlngFKCompany = 0, the default, means any company: the first department whose name
        ' matches the trimmed input case-insensitively is taken regardless of its FKCompany, and
        ' no 'none' fallback is tried.
        If vlngFKCompany = 0 Then

            For intCount = 1 To vcolDepartments.Count
                objDepartment = vcolDepartments.Item(intCount)
                If UCase(objDepartment.DepartmentName) = UCase(strDepartment) Then
                    rlngFKDepartment = objDepartment.PKDepartment
                    IdentifyDepartmentRecord = True
                    Exit For
                End If
                objDepartment = Nothing
            Next intCount

        Else

            For intCount = 1 To vcolDepartments.Count
                Dim objDepartmentTemp As VELRERIX.clsDepartment

                objDepartmentTemp = vcolDepartments.Item(intCount)
                ' Here both the name and FKCompany must match, so same-named departments belonging
                ' to other companies are skipped.
                If UCase(objDepartmentTemp.DepartmentName) = UCase(strDepartment) And objDepartmentTemp.FKCompany = vlngFKCompany Then
                    rlngFKDepartment = objDepartmentTemp.PKDepartment
                    IdentifyDepartmentRecord = True
                    Exit For
                End If
                objDepartmentTemp = Nothing
            Next intCount

            ' With no match, a blank name or any name containing NONE in any casing triggers a
            ' request for the company's 'none' department key, and the function returns that
            ' call's result. Examples that qualify are 'none', 'No None' and 'Nonexistent'. An
            ' ordinary unknown name such as 'Sales' leaves -1 and False.
            If rlngFKDepartment = -1 And (strDepartment = "" Or InStr(1, UCase(strDepartment), "NONE") > 0) Then
                IdentifyDepartmentRecord = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", vlngFKCompany, rlngFKDepartment)
            End If
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyDepartmentRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Finds an addition or deduction by description within one company. The trimmed description
    ''' must match case-insensitively and FKCompany must equal vlngFKCompany. vlngFKCompany is
    ''' required and 0 has no special meaning, so 0 matches only records whose FKCompany is 0. There
    ''' is no fallback on a miss.
    ''' </summary>
    Public Function IdentifyAdditionDeduction(ByVal vstrDescription As String, ByVal vcolAdditionDeductions As VELRERIX.clsAdditionDeductions, ByRef rlngFKAdditionDeduction As Integer, ByVal vlngFKCompany As Integer) As Boolean

        Dim objAdditionDeduction As VELRERIX.clsAdditionDeduction
        Dim lngFKAdditionDeduction As Integer
        Dim intCount As Integer
        Dim strDescription As String

        On Error GoTo PROC_ERR

        IdentifyAdditionDeduction = False
        rlngFKAdditionDeduction = -1
        strDescription = Trim(vstrDescription)

        For intCount = 1 To vcolAdditionDeductions.Count
            objAdditionDeduction = vcolAdditionDeductions.Item(intCount)
            If UCase(objAdditionDeduction.Description) = UCase(strDescription) And objAdditionDeduction.FKCompany = vlngFKCompany Then
                rlngFKAdditionDeduction = objAdditionDeduction.PKAdditionDeduction
                IdentifyAdditionDeduction = True
                Exit For
            End If
            objAdditionDeduction = Nothing
        Next intCount

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyAdditionDeduction"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every Division row, across all companies, through the general entity query.
    ''' </summary>
    Public Function SelectDivisionRecords(ByRef rcolDivisions As VELRERIX.clsDivisions) As Boolean

        On Error GoTo PROC_ERR

        If rcolDivisions Is Nothing Then
            rcolDivisions = New VELRERIX.clsDivisions
        End If

        SelectDivisionRecords = gobjVELRERIX.TorteTecSelectEntities("Division", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolDivisions, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectDivisionRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Fills rcolDivisions through the company-scoped division query for vlngFKCompany.
	''' </summary>
	Public Function SelectDivisionRecordsforCompany(ByRef rcolDivisions As VELRERIX.clsDivisions, ByVal vlngFKCompany As Integer) As Boolean
		
		On Error GoTo PROC_ERR
		
		If rcolDivisions Is Nothing Then
			rcolDivisions = New VELRERIX.clsDivisions
		End If
		
		SelectDivisionRecordsforCompany = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngFKCompany, rcolDivisions)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectDivisionRecordsforCompany"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Loads every AEGroup row for IdentifyAEGroupRecord; the collection is created when Nothing.
    ''' </summary>
    Public Function SelectAEGroups(ByRef rcolAEGroups As VELRERIX.clsAEGroups) As Boolean

        On Error GoTo PROC_ERR

        If rcolAEGroups Is Nothing Then
            rcolAEGroups = New VELRERIX.clsAEGroups
        End If

        SelectAEGroups = gobjVELRERIX.TorteTecSelectEntities("AEGroup", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolAEGroups, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectAEGroups"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every PaymentSource row for IdentifyPaymentSourceRecord.
    ''' </summary>
    Public Function SelectPaymentSources(ByRef rcolPaymentSources As VELRERIX.clsPaymentSources) As Boolean

        On Error GoTo PROC_ERR

        If rcolPaymentSources Is Nothing Then
            rcolPaymentSources = New VELRERIX.clsPaymentSources
        End If

        SelectPaymentSources = gobjVELRERIX.TorteTecSelectEntities("PaymentSource", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolPaymentSources, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectPaymentSources"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Loads every Location row, across all companies, through the general entity query.
	''' </summary>
	Public Function SelectLocationRecords(ByRef rcolLocations As VELRERIX.clsLocations) As Boolean
		
		On Error GoTo PROC_ERR
		
		If rcolLocations Is Nothing Then
			rcolLocations = New VELRERIX.clsLocations
		End If
			
		SelectLocationRecords = gobjVELRERIX.TorteTecSelectEntities("Location", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLocations, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectLocationRecords"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Fills rcolLocations through the company-scoped location query for vlngPKCompany.
	''' </summary>
	Public Function SelectLocationRecordsforCompany(ByRef rcolLocations As VELRERIX.clsLocations, ByVal vlngPKCompany As Integer) As Boolean
		
		On Error GoTo PROC_ERR
		
		If rcolLocations Is Nothing Then
			rcolLocations = New VELRERIX.clsLocations
		End If
		
		SelectLocationRecordsforCompany = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, rcolLocations)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.SelectLocationRecordsforCompany"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Resolves a bank sort code to its LUBank key and reports through rblnNoneValue whether the
    ''' matched lookup row has a blank sort code. There is no default record: a miss leaves -1 and
    ''' returns False.
    ''' </summary>
    Public Function IdentifyLuBankRecord(ByVal vstrBankSortCode As String, ByVal vcolLuBanks As VELRERIX.clsLUBanks, ByRef rlngFKLuBank As Integer, ByRef rblnNoneValue As Boolean) As Boolean

        Dim objLuBank As VELRERIX.clsLUBank
        Dim lngFKLuBank As Integer
        Dim intCount As Integer
        Dim strBankSortCode As String

        On Error GoTo PROC_ERR

        IdentifyLuBankRecord = False
        rlngFKLuBank = -1
        strBankSortCode = Trim(vstrBankSortCode)

        For intCount = 1 To vcolLuBanks.Count
            objLuBank = vcolLuBanks.Item(intCount)
            ' Case-insensitive comparison of the trimmed sort code; the first equal record in
            ' collection order wins.
            If UCase(objLuBank.BankSortCode) = UCase(strBankSortCode) Then
                rlngFKLuBank = objLuBank.PKLUBank
                ' rblnNoneValue is only ever set to True here, and only when the matched record's
                ' stored sort code is blank. It is never cleared, so after a miss or a non-blank
                ' match the caller's incoming value survives.
                If objLuBank.BankSortCode = "" Then rblnNoneValue = True
                IdentifyLuBankRecord = True
                Exit For
            End If
            objLuBank = Nothing
        Next intCount

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLuBankRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Same two-mode rule as IdentifyDepartmentRecord, applied to DivisionName and the Division
	''' 'none' key: company 0 searches all companies, otherwise both name and company must match.
	''' </summary>
	Public Function IdentifyDivisionRecord(ByVal vstrDivision As String, ByVal vcoldivisions As VELRERIX.clsDivisions, ByRef rlngFKdivision As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
		
		Dim objdivision As VELRERIX.clsDivision
		Dim lngFKdivision As Integer
		Dim intCount As Integer
		Dim strdivision As String
		
		On Error GoTo PROC_ERR
		
        IdentifyDivisionRecord = False
		rlngFKdivision = - 1
		strdivision = Trim(vstrDivision)
		
		If vlngFKCompany = 0 Then
		
            For intCount = 1 To vcoldivisions.Count
                objdivision = vcoldivisions.Item(intCount)
                If UCase(objdivision.DivisionName) = UCase(strdivision) Then
                    rlngFKdivision = objdivision.PKDivision
                    IdentifyDivisionRecord = True
                    Exit For 
                End If
                objdivision = Nothing
            Next intCount
		
		Else
		
            For intCount = 1 To vcoldivisions.Count
                Dim objdivisionTemp As VELRERIX.clsDivision
				
                objdivisionTemp = vcoldivisions.Item(intCount)
                If UCase(objdivisionTemp.DivisionName) = UCase(strdivision) And objdivisionTemp.FKCompany = vlngFKCompany Then
                    rlngFKdivision = objdivisionTemp.PKDivision
                    IdentifyDivisionRecord = True
                    Exit For 
                End If
                objdivisionTemp = Nothing
            Next intCount
			
            ' For example, a blank division name for company 3 with no blank-named division in the
            ' collection asks the data layer for company 3's 'none' division and returns whatever
            ' that call reports.
            If rlngFKdivision = -1 And (strdivision = "" Or InStr(1, UCase(strdivision), "NONE") > 0) Then
                IdentifyDivisionRecord = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Division", vlngFKCompany, rlngFKdivision)
            End If
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyDivisionRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Same two-mode rule as IdentifyDepartmentRecord, applied to LocationName and the Location
	''' 'none' key.
	''' </summary>
	Public Function IdentifyLocationRecord(ByVal vstrLocation As String, ByVal vcolLocations As VELRERIX.clsLocations, ByRef rlngFKLocation As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
		
		Dim objLocation As VELRERIX.clsLocation
		Dim lngFKLocation As Integer
		Dim intCount As Integer
		Dim strLocation As String
		
		On Error GoTo PROC_ERR
		
        IdentifyLocationRecord = False
		rlngFKLocation = - 1
		strLocation = Trim(vstrLocation)
		
		If vlngFKCompany = 0 Then
			For intCount = 1 To vcolLocations.Count
				objLocation = vcolLocations.Item(intCount)
				If UCase(objLocation.LocationName) = UCase(strLocation) Then
					rlngFKLocation = objLocation.PKLocation
                    IdentifyLocationRecord = True
					Exit For 
				End If
				objLocation = Nothing
			Next intCount
		Else
			For intCount = 1 To vcolLocations.Count
                Dim objLocationTemp As VELRERIX.clsLocation
				
                objLocationTemp = vcolLocations.Item(intCount)
                If UCase(objLocationTemp.LocationName) = UCase(strLocation) And objLocationTemp.FKCompany = vlngFKCompany Then
                    rlngFKLocation = objLocationTemp.PKLocation
                    IdentifyLocationRecord = True
                    Exit For 
                End If
                objLocationTemp = Nothing
            Next intCount
			
            ' Names containing NONE in any casing, or blank names, are the only misses that reach
            ' the data layer; others leave -1 and False.
            If rlngFKLocation = -1 And (strLocation = "" Or InStr(1, UCase(strLocation), "NONE") > 0) Then
                IdentifyLocationRecord = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Location", vlngFKCompany, rlngFKLocation)
            End If
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyLocationRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Finds an AE group by its AEGroup text, comparing the trimmed input case-insensitively. The
	''' first match wins. A miss leaves -1 and returns False, with no default.
	''' </summary>
	Public Function IdentifyAEGroupRecord(ByVal vstrAEGroup As String, ByVal vcolAEGroups As VELRERIX.clsAEGroups, ByRef rlngFKAEGroup As Integer) As Boolean
		
		Dim objAEGroup As VELRERIX.clsAEGroup
		Dim lngFKAEGroup As Integer
		Dim intCount As Integer
		Dim strAEGroup As String
		
		On Error GoTo PROC_ERR
		
		IdentifyAEGroupRecord = False
		rlngFKAEGroup = - 1
		strAEGroup = Trim(vstrAEGroup)
		
		For intCount = 1 To vcolAEGroups.Count
			objAEGroup = vcolAEGroups.Item(intCount)
			If UCase(objAEGroup.AEGroup) = UCase(strAEGroup) Then
				rlngFKAEGroup = objAEGroup.PKAEGroup
				IdentifyAEGroupRecord = True
				Exit For
			End If
			objAEGroup = Nothing
		Next intCount
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyAEGroupRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Finds a payment source by its PaymentSource text, comparing the trimmed input
	''' case-insensitively. There is no default on a miss.
	''' </summary>
	Public Function IdentifyPaymentSourceRecord(ByVal vstrPaymentSource As String, ByVal vcolPaymentSources As VELRERIX.clsPaymentSources, ByRef rlngFKPaymentSource As Integer) As Boolean
		
        Dim objPaymentSource As VELRERIX.clsPaymentSource
		Dim lngFKPaymentSource As Integer
		Dim intCount As Integer
		Dim strPaymentSource As String
		
		On Error GoTo PROC_ERR
		
		IdentifyPaymentSourceRecord = False
		rlngFKPaymentSource = - 1
		strPaymentSource = Trim(vstrPaymentSource)
		
		For intCount = 1 To vcolPaymentSources.Count
			objPaymentSource = vcolPaymentSources.Item(intCount)
			If UCase(objPaymentSource.PaymentSource) = UCase(strPaymentSource) Then
				rlngFKPaymentSource = objPaymentSource.PKPaymentSource
                IdentifyPaymentSourceRecord = True
				Exit For
			End If
            objPaymentSource = Nothing
		Next intCount
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyPaymentSourceRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Makes a stored bank account point at vlngFKLUBank, writing to the database only when the
	''' stored reference differs. True means an update was made and reported success; False covers a
	''' missing account, an unchanged reference and a failed update alike.
	''' </summary>
	Public Function CheckFKLUBank(ByVal vlngFKLUBank As Integer, ByVal vlngPKBankAccount As Integer) As Boolean
		
		Dim objBankAccount As VELRERIX.clsBankAccount
		Dim colBankAccounts As VELRERIX.clsBankAccounts
		
		On Error GoTo PROC_ERR
		
		colBankAccounts = New VELRERIX.clsBankAccounts
		' A fresh collection receives the single BankAccount whose key is vlngPKBankAccount. If
		' that select returns False, nothing is changed and the function returns False.
		If gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, colBankAccounts) Then
			' For example, stored 7 and passed 7 gives one read, no update and False. Stored 7 and
			' passed 9 changes the in-memory record and returns the update's flag.
			If colBankAccounts.Item(1).FKLUBank <> vlngFKLUBank Then
				colBankAccounts.Item(1).FKLUBank = vlngFKLUBank
				CheckFKLUBank = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", colBankAccounts.Item(1))
			End If
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.CheckFKLUBank"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Finds a bank account by account number. Blank input is rejected before any scan, so it
	''' returns False with -1 even when some account has a blank number. Non-blank input is compared
	''' to BankAccountNo with plain =, and the first match wins.
	''' </summary>
	Public Function IdentifyBankAccountRecord(ByVal vstrBankAcNo As String, ByVal vcolBankAccounts As VELRERIX.clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean
		
		Dim objBankAccount As VELRERIX.clsBankAccount
		Dim intCount As Integer
		Dim strIdentifier As String
		
		On Error GoTo PROC_ERR
		
		rlngPKBankAccount = - 1
		strIdentifier = Trim(vstrBankAcNo)
		If strIdentifier <> "" Then
			For intCount = 1 To vcolBankAccounts.Count
				objBankAccount = vcolBankAccounts.Item(intCount)
                If objBankAccount.BankAccountNo = strIdentifier Then
                    rlngPKBankAccount = objBankAccount.PKBankAccount
                    IdentifyBankAccountRecord = True
                    Exit For
                End If
                objBankAccount = Nothing
            Next intCount
        End If

PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyBankAccountRecord"
		End If
		
        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT
    End Function
	
	''' <summary>
	''' Picks the first account in collection order whose Blank flag is set; no input text is
	''' involved. When none is flagged, the key stays -1 and the result is False.
	''' </summary>
	Public Function IdentifyBlankBankAccountRecord(ByVal vcolBankAccounts As VELRERIX.clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean
		
		Dim objBankAccount As VELRERIX.clsBankAccount
		Dim intCount As Integer
		
		On Error GoTo PROC_ERR
		
		rlngPKBankAccount = - 1
		For intCount = 1 To vcolBankAccounts.Count
			objBankAccount = vcolBankAccounts.Item(intCount)
            If objBankAccount.Blank Then
                rlngPKBankAccount = objBankAccount.PKBankAccount
                IdentifyBlankBankAccountRecord = True
                Exit For
            End If
			objBankAccount = Nothing
		Next intCount
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyBlankBankAccountRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
    ''' <summary>
    ''' Resolves a payment method text to its key, using a plain = match on the trimmed input with
    ''' no case folding. Unknown text gets the first record's key and False, so at least one record
    ''' must be present.
    ''' </summary>
    Public Function IdentifyLUPaymentMethodRecord(ByVal vstrPaymentMethod As String, ByVal vcolLUPaymentMethods As VELRERIX.clsLUPaymentMethods, ByRef rlngPKLUPaymentMethod As Integer) As Boolean

        Dim objLUPaymentMethod As VELRERIX.clsLUPaymentMethod
        Dim intCount As Integer
        Dim strText As String

        On Error GoTo PROC_ERR

        rlngPKLUPaymentMethod = -1
        strText = Trim(vstrPaymentMethod)

        For intCount = 1 To vcolLUPaymentMethods.Count
            objLUPaymentMethod = vcolLUPaymentMethods.Item(intCount)
            If objLUPaymentMethod.PaymentMethod = strText Then
                rlngPKLUPaymentMethod = objLUPaymentMethod.PKLUPaymentMethod
                IdentifyLUPaymentMethodRecord = True
                Exit For
            End If
            objLUPaymentMethod = Nothing
        Next intCount

        If rlngPKLUPaymentMethod = -1 Then
            rlngPKLUPaymentMethod = vcolLUPaymentMethods.Item(1).PKLUPaymentMethod
            IdentifyLUPaymentMethodRecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUPaymentMethodRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Resolves a BACS file format name with a plain = match on the trimmed input. Unknown names
    ''' default to the first record's key with a False result.
    ''' </summary>
    Public Function IdentifyLUBACSFileFormat(ByVal vstrBACSFileFormat As String, ByVal vcolLUBACSFileFormats As VELRERIX.clsLUBACSFileFormats, ByRef rlngPKLUBACSFileFormat As Integer) As Boolean

        Dim objLUBACSFileFormat As VELRERIX.clsLUBACSFileFormat
        Dim intCount As Integer
        Dim strText As String

        On Error GoTo PROC_ERR

        rlngPKLUBACSFileFormat = -1
        strText = Trim(vstrBACSFileFormat)

        For intCount = 1 To vcolLUBACSFileFormats.Count
            objLUBACSFileFormat = vcolLUBACSFileFormats.Item(intCount)
            If objLUBACSFileFormat.BACSFileFormat = strText Then
                rlngPKLUBACSFileFormat = objLUBACSFileFormat.PKLUBACSFileFormat
                IdentifyLUBACSFileFormat = True
                Exit For
            End If
            objLUBACSFileFormat = Nothing
        Next intCount

        If rlngPKLUBACSFileFormat = -1 Then
            rlngPKLUBACSFileFormat = vcolLUBACSFileFormats.Item(1).PKLUBACSFileFormat
            IdentifyLUBACSFileFormat = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUBACSFileFormat"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Resolves a title. LCase on both sides makes the match case-insensitive, so 'MR' matches
    ''' 'Mr'; the input is trimmed first. Unmatched titles default to the first record with False.
    ''' </summary>
    Public Function IdentifyLUTitleRecord(ByVal vstrTitle As String, ByVal vcolLUTitles As VELRERIX.clsLUTitles, ByRef rlngPKLUTitle As Integer) As Boolean

        Dim objLUTitle As VELRERIX.clsLUTitle
        Dim intCount As Integer
        Dim strTitle As String

        On Error GoTo PROC_ERR

        rlngPKLUTitle = -1
        strTitle = Trim(vstrTitle)

        For intCount = 1 To vcolLUTitles.Count
            objLUTitle = vcolLUTitles.Item(intCount)
            If LCase(objLUTitle.Title) = LCase(strTitle) Then
                rlngPKLUTitle = objLUTitle.PKLUTitle
                IdentifyLUTitleRecord = True
                Exit For
            End If
            objLUTitle = Nothing
        Next intCount

        If rlngPKLUTitle = -1 Then
            rlngPKLUTitle = vcolLUTitles.Item(1).PKLUTitle
            IdentifyLUTitleRecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUTitleRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Resolves a sender name case-insensitively after trimming, defaulting to the first record
    ''' with False when nothing matches.
    ''' </summary>
    Public Function IdentifyLUSenderRecord(ByVal vstrSender As String, ByVal vcolLUSenders As VELRERIX.clsLUSenders, ByRef rlngPKLUSender As Integer) As Boolean

        Dim objLUSender As VELRERIX.clsLUSender
        Dim intCount As Integer
        Dim strText As String

        On Error GoTo PROC_ERR

        rlngPKLUSender = -1
        strText = Trim(vstrSender)

        For intCount = 1 To vcolLUSenders.Count
            objLUSender = vcolLUSenders.Item(intCount)
            If LCase(objLUSender.Sender) = LCase(strText) Then
                rlngPKLUSender = objLUSender.PKLUSender
                IdentifyLUSenderRecord = True
                Exit For
            End If
            objLUSender = Nothing
        Next intCount

        If rlngPKLUSender = -1 Then
            rlngPKLUSender = vcolLUSenders.Item(1).PKLUSender
            IdentifyLUSenderRecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUSenderRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Runs exactly the same LUTitle lookup query as SelectLUTitleRecords; the only difference is
    ''' the label written into relabelled errors.
    ''' </summary>
    Public Function SelectTargetLUTitleRecords(ByRef rcolLUTitles As VELRERIX.clsLUTitles) As Boolean

        On Error GoTo PROC_ERR

        If rcolLUTitles Is Nothing Then
            rcolLUTitles = New VELRERIX.clsLUTitles
        End If

        SelectTargetLUTitleRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUTitles, False, False)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase$(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectTargetLUTitleRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every GeneralLedger row for IdentifyGeneralLedgerRecord. Unlike most loaders, no
    ''' collection is created here, so whatever reference the caller passes, including Nothing, goes
    ''' straight to the data layer.
    ''' </summary>
    Public Function SelectGLRecords(ByRef rcolGeneralLedgers As VELRERIX.clsGeneralLedgers) As Boolean

        On Error GoTo PROC_ERR

        SelectGLRecords = gobjVELRERIX.TorteTecSelectEntities("GeneralLedger", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolGeneralLedgers, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectGLRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
	''' <summary>
	''' Resolves a pension scheme type by Description, using plain = on the trimmed input. A miss
	''' returns the first record's key with False, so the collection must not be empty.
	''' </summary>
	Public Function IdentifyLUPensionSchemeRecord(ByVal vstrDescription As String, ByVal vcolLUPensionSchemes As VELRERIX.clsLUPensionSchemeTypes, ByRef rlngPKLUPensionScheme As Integer) As Boolean
		
		Dim objLUPensionSchemeType As VELRERIX.clsLUPensionSchemeType
		Dim intCount As Integer
		Dim strText As String
		
		On Error GoTo PROC_ERR
		
		rlngPKLUPensionScheme = - 1
		strText = Trim(vstrDescription)
		
		For intCount = 1 To vcolLUPensionSchemes.Count
			objLUPensionSchemeType = vcolLUPensionSchemes.Item(intCount)
			If objLUPensionSchemeType.Description = strText Then
				rlngPKLUPensionScheme = objLUPensionSchemeType.PKLUPensionSchemeType
                IdentifyLUPensionSchemeRecord = True
                Exit For
			End If
            objLUPensionSchemeType = Nothing
		Next intCount
		
		If rlngPKLUPensionScheme = -1 Then
			rlngPKLUPensionScheme = vcolLUPensionSchemes.Item(1).PKLUPensionSchemeType
            IdentifyLUPensionSchemeRecord = False
        End If

PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = "NORSAVEL" Then
			objPError.Source = "modLookUps.IdentifyLUPensionSchemeRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
    ''' <summary>
    ''' Resolves an AEO description case-insensitively but without trimming. For example, an input
    ''' with a trailing space misses and receives the first record's key with False.
    ''' </summary>
    Public Function IdentifyLUAEORecord(ByVal vstrAEO As String, ByVal vcolLUAEOs As VELRERIX.clsLUAEOs, ByRef rlngPKLUAEO As Integer) As Boolean

        Dim objLUAEO As VELRERIX.clsLUAEO
        Dim intCount As Integer

        On Error GoTo PROC_ERR

        rlngPKLUAEO = -1

        For intCount = 1 To vcolLUAEOs.Count
            objLUAEO = vcolLUAEOs.Item(intCount)
            If UCase(objLUAEO.Description) = UCase(vstrAEO) Then
                rlngPKLUAEO = objLUAEO.PKLUAEO
                IdentifyLUAEORecord = True
                Exit For
            End If
            objLUAEO = Nothing
        Next intCount

        If rlngPKLUAEO = -1 Then
            rlngPKLUAEO = vcolLUAEOs.Item(1).PKLUAEO
            IdentifyLUAEORecord = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyLUAEORecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every LUAEO row through the general entity query, not the lookup query the other LU
    ''' tables use. As in SelectGLRecords, no collection is created, so the caller's reference is
    ''' passed through unchanged.
    ''' </summary>
    Public Function SelectLUAEORecords(ByRef rcolLUAEOs As VELRERIX.clsLUAEOs) As Boolean

        On Error GoTo PROC_ERR

        SelectLUAEORecords = gobjVELRERIX.TorteTecSelectEntities("LUAEO", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolLUAEOs, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectLUAEORecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Finds a printer by DeviceName, comparing the trimmed input case-insensitively. The first
    ''' match wins. There is no default on a miss.
    ''' </summary>
    Public Function IdentifyPrinterRecord(ByVal vstrPrinter As String, ByVal vcolPrinters As VELRERIX.clsPrinters, ByRef rlngFKPrinter As Integer) As Boolean

        Dim objPrinter As VELRERIX.clsPrinter
        Dim lngFKPrinter As Integer
        Dim intCount As Integer
        Dim strPrinter As String

        On Error GoTo PROC_ERR

        IdentifyPrinterRecord = False
        rlngFKPrinter = -1
        strPrinter = Trim(vstrPrinter)

        For intCount = 1 To vcolPrinters.Count
            objPrinter = vcolPrinters.Item(intCount)
            If UCase(objPrinter.DeviceName) = UCase(strPrinter) Then
                rlngFKPrinter = objPrinter.PKPrinter
                IdentifyPrinterRecord = True
                Exit For
            End If
            objPrinter = Nothing
        Next intCount

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyPrinterRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every Printer row for IdentifyPrinterRecord.
    ''' </summary>
    Public Function SelectPrinterRecords(ByRef rcolPrinters As VELRERIX.clsPrinters) As Boolean

        On Error GoTo PROC_ERR

        If rcolPrinters Is Nothing Then
            rcolPrinters = New VELRERIX.clsPrinters
        End If

        SelectPrinterRecords = gobjVELRERIX.TorteTecSelectEntities("Printer", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolPrinters, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectPrinterRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Finds a report by its number. Passing the integer id through UCase yields its text form, for
    ''' example 42 gives '42', so the test compares text with the upper-cased ReportNumber. The
    ''' first match wins, and a miss leaves -1.
    ''' </summary>
    Public Function IdentifyReportRecord(ByVal vlngReportId As Integer, ByVal vcolReports As VELRERIX.clsReports, ByRef rlngFKReport As Integer) As Boolean

        Dim objReport As VELRERIX.clsReport
        Dim lngFKReport As Integer
        Dim intCount As Integer

        On Error GoTo PROC_ERR

        IdentifyReportRecord = False
        rlngFKReport = -1

        For intCount = 1 To vcolReports.Count
            objReport = vcolReports.Item(intCount)
            If UCase(objReport.ReportNumber) = UCase(vlngReportId) Then
                rlngFKReport = objReport.PKReport
                IdentifyReportRecord = True
                Exit For
            End If
            objReport = Nothing
        Next intCount

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyReportRecord"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every Report row for IdentifyReportRecord.
    ''' </summary>
    Public Function SelectReportRecords(ByRef rcolReports As VELRERIX.clsReports) As Boolean

        On Error GoTo PROC_ERR

        If rcolReports Is Nothing Then
            rcolReports = New VELRERIX.clsReports
        End If

        SelectReportRecords = gobjVELRERIX.TorteTecSelectEntities("Report", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolReports, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectReportRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Loads every Contact row through the general entity query, unfiltered and unsorted.
    ''' </summary>
    Public Function SelectContactRecords(ByRef rcolContacts As VELRERIX.clsContacts) As Boolean

        On Error GoTo PROC_ERR

        If rcolContacts Is Nothing Then
            rcolContacts = New VELRERIX.clsContacts
        End If

        SelectContactRecords = gobjVELRERIX.TorteTecSelectEntities("Contact", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolContacts, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.SelectContactRecords"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function

    ''' <summary>
    ''' Finds an employee by staff number even when the import and the stored value carry different
    ''' numbers of leading zeros. Returns True only for a current employee. A leaver still gets
    ''' rlngFKEmployee set, but the result is False and rblnLeaver is True.
    ''' </summary>
    Public Function IdentifyEmployeeRecordByStaffNo(ByVal vstrStaffNO As String, _
                                                        ByVal vcolEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys, _
                                                        ByRef rlngFKEmployee As Integer, _
                                                        ByRef rblnLeaver As Boolean) As Boolean

        Dim objEmployeesForCompany As VELRERIX.clsEmployeesForCompany
        Dim lngFKEmployeesforCompany As Integer
        Dim intCount As Integer
        Dim strStaffNo As String
        Dim colLUPayrollStatuss As New VELRERIX.clsLUPayrollStatuss
        Dim lngFKLUPayrollStatus As Integer
        Dim strLeaverStaffNo As String
        Dim strCurrentStaffNo As String
        Dim strZeros As String = ""
        Dim intLen As Integer

        On Error GoTo PROC_ERR

        IdentifyEmployeeRecordByStaffNo = False
        rblnLeaver = False
        rlngFKEmployee = -1
        ' Two forms of the input are kept. strCurrentStaffNo has its leading zeros stripped below;
        ' strLeaverStaffNo keeps the trimmed original, so a stored value written exactly as
        ' imported is also recognised.
        strCurrentStaffNo = Trim(vstrStaffNO)
        strLeaverStaffNo = Trim(vstrStaffNO)

        ' Removes every leading zero. For example, '00420' becomes '420', and an all-zero input
        ' such as '000' becomes empty.
        Do While Len(strCurrentStaffNo) <> 0
            If Left(strCurrentStaffNo, 1) = "0" Then
                strCurrentStaffNo = Right(strCurrentStaffNo, Len(strCurrentStaffNo) - 1)
            Else
                Exit Do
            End If
        Loop

        ' Loads all payroll statuses and resolves the key of the one named Left,
        ' case-insensitively. If no status has that name, the lookup falls back to the first
        ' status record, and employees with that status are then treated as leavers.
        SelectLUPayrollStatusRecords(colLUPayrollStatuss)
        IdentifyLUPayrollStatusRecord("Left", colLUPayrollStatuss, lngFKLUPayrollStatus)

        ' Each pass tries the stripped number with one more leading zero, up to a total length of
        ' 14. For example, '0042' gives candidates '42', '042', '0042' and so on up to twelve
        ' zeros plus '42', which is 13 passes. A stripped number longer than 14 characters skips
        ' the loop and returns False.
        For intLen = Len(strCurrentStaffNo) To 14
            For intCount = 1 To vcolEmployeesForCompanys.Count
                objEmployeesForCompany = vcolEmployeesForCompanys.Item(intCount)
                ' A record matches when its upper-cased StaffNo equals the zero-padded candidate
                ' or the original trimmed input. The original is compared as typed, so that second
                ' test can only succeed when it has no lower-case letters. Within one pass, the
                ' first matching record in collection order decides the outcome.
                If UCase(objEmployeesForCompany.StaffNo) = strZeros & UCase(strCurrentStaffNo) Or UCase(objEmployeesForCompany.StaffNo) = strLeaverStaffNo Then
                    ' A match on the Left status records the key and sets rblnLeaver but returns
                    ' False, so callers must check rblnLeaver to tell a leaver from no match at
                    ' all.
                    If objEmployeesForCompany.FKLUPayrollStatus = lngFKLUPayrollStatus Then
                        rblnLeaver = True
                        IdentifyEmployeeRecordByStaffNo = False
                        rlngFKEmployee = objEmployeesForCompany.PKEmployee
                        Exit For
                    Else
                        rblnLeaver = False
                        rlngFKEmployee = objEmployeesForCompany.PKEmployee
                        IdentifyEmployeeRecordByStaffNo = True
                        Exit For
                    End If
                End If
                objEmployeesForCompany = Nothing
            Next intCount
            ' Exit For inside the record loop ends only that loop; this test ends the padding
            ' passes once either a leaver or a current employee has been found.
            If rblnLeaver Or IdentifyEmployeeRecordByStaffNo Then Exit For
            ' The zero prefix grows by one per pass, in step with intLen.
            strZeros = strZeros & "0"
        Next intLen

        If rlngFKEmployee = -1 Then
            IdentifyEmployeeRecordByStaffNo = False
        End If

PROC_EXIT:

        Exit Function

PROC_ERR:

        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyEmployeeRecordByStaffNo"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Finds a company by ClientNumber, comparing case-insensitively without trimming, so
    ''' surrounding spaces in the input cause a miss. A miss leaves -1 and False.
    ''' </summary>
    Public Function IdentifyCompanyRecordByClientNumber(ByVal vstrClientNumber As String, ByVal vcolCompanys As VELRERIX.clsCompanys, ByRef rlngPKCompany As Integer) As Boolean

        On Error GoTo PROC_ERR

        Dim objCompany As VELRERIX.clsCompany
        Dim lngPKCompany As Integer
        Dim intCount As Integer

        IdentifyCompanyRecordByClientNumber = False
        rlngPKCompany = -1

        For intCount = 1 To vcolCompanys.Count
            objCompany = vcolCompanys.Item(intCount)
            If UCase(objCompany.ClientNumber) = UCase(vstrClientNumber) Then
                rlngPKCompany = objCompany.PKCompany
                IdentifyCompanyRecordByClientNumber = True
                Exit For
            End If
            objCompany = Nothing
        Next intCount

        If rlngPKCompany = -1 Then
            IdentifyCompanyRecordByClientNumber = False
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.IdentifyCompanyRecordByClientNumber"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Maps the fixed codes 1 to 10 to pay method text; for example, 6 gives 'BACS' and 10 gives
    ''' 'N/A'. Any other code sets rstrPayMethod to an empty string and returns False.
    ''' </summary>
    Public Function ReturnPayMethodFromEnum(ByRef rstrPayMethod As String, ByVal vlngPayMethod As Integer) As Boolean

        On Error GoTo PROC_ERR

        ReturnPayMethodFromEnum = True

        Select Case vlngPayMethod
            Case 1
                rstrPayMethod = "Cash"
            Case 2
                rstrPayMethod = "Cheque"
            Case 3
                rstrPayMethod = "Giro"
            Case 4
                rstrPayMethod = "BOBS"
            Case 5
                rstrPayMethod = "Autopay"
            Case 6
                rstrPayMethod = "BACS"
            Case 7
                rstrPayMethod = "Faxpay"
            Case 8
                rstrPayMethod = "Telepay"
            Case 9
                rstrPayMethod = "Pay Flow"
            Case 10
                rstrPayMethod = "N/A"
            Case Else
                rstrPayMethod = ""
                ReturnPayMethodFromEnum = False
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.ReturnPayMethodFromEnum"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' The codes do not follow display order: 1 is MONTHLY, 2 WEEKLY, 3 2-WEEKLY, 4 4-WEEKLY, and 5
    ''' to 7 are QUARTERLY, HALF-YEARLY and ANNUAL. Both an upper-case form and a mixed-case form
    ''' are written. An unknown code returns False and leaves both strings as the caller passed
    ''' them, unlike ReturnPayMethodFromEnum, which blanks its output.
    ''' </summary>
    Public Function ReturnPayFreqFromEnum(ByRef rstrPayFreq As String, ByVal vlngPayFreq As Integer, Optional ByRef rstrPayFreqLower As String = "") As Boolean

        On Error GoTo PROC_ERR

        ReturnPayFreqFromEnum = True

        Select Case vlngPayFreq
            Case 2
                rstrPayFreq = "WEEKLY"
                rstrPayFreqLower = "Weekly"
            Case 3
                rstrPayFreq = "2-WEEKLY"
                rstrPayFreqLower = "2-Weekly"
            Case 4
                rstrPayFreq = "4-WEEKLY"
                rstrPayFreqLower = "4-Weekly"
            Case 1
                rstrPayFreq = "MONTHLY"
                rstrPayFreqLower = "Monthly"
            Case 5
                rstrPayFreq = "QUARTERLY"
                rstrPayFreqLower = "Quarterly"
            Case 6
                rstrPayFreq = "HALF-YEARLY"
                rstrPayFreqLower = "Half-Yearly"
            Case 7
                rstrPayFreq = "ANNUAL"
                rstrPayFreqLower = "Annual"
            Case Else
                ReturnPayFreqFromEnum = False
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.ReturnPayFreqFromEnum"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function
	
    ''' <summary>
    ''' Matching is on the exact string, so lower-case 'w' or a longer value such as 'WK' returns
    ''' False. The digits '2' and '4' select the two-weekly and four-weekly forms. Unmatched input
    ''' leaves rstrPayFreq unchanged.
    ''' </summary>
    Public Function ReturnPayFreqFromLetter(ByRef rstrPayFreq As String, ByVal vstrPayFreqLetter As String) As Boolean

        On Error GoTo PROC_ERR

        ReturnPayFreqFromLetter = True

        Select Case vstrPayFreqLetter
            Case "W"
                rstrPayFreq = "WEEKLY"
            Case "2"
                rstrPayFreq = "2-WEEKLY"
            Case "4"
                rstrPayFreq = "4-WEEKLY"
            Case "M"
                rstrPayFreq = "MONTHLY"
            Case "Q"
                rstrPayFreq = "QUARTERLY"
            Case "H"
                rstrPayFreq = "HALF-YEARLY"
            Case "A"
                rstrPayFreq = "ANNUAL"
            Case Else
                ReturnPayFreqFromLetter = False
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim objPError As ErrObject

        objPError = Err

        If UCase(objPError.Source) = "NORSAVEL" Then
            objPError.Source = "modLookUps.ReturnPayFreqFromLetter"
        End If

        objPError.Raise(Err.Number, objPError.Source, Err.Description)
        objPError = Nothing

        GoTo PROC_EXIT

    End Function

	''' <summary>
	''' Finds a section by name, or creates one when it is missing. A True result therefore means
	''' either a match or a reported successful insert.
	''' </summary>
	Public Function IdentifySectionRecord(ByVal vstrSection As String, ByVal vcolSections As VELRERIX.clsSections, ByRef rlngFKSection As Integer) As Boolean
		
		Dim objSection As VELRERIX.clsSection
		
        On Error GoTo PROC_ERR
		
        Dim lngFKSection As Integer
        Dim intCount As Integer
        Dim strSection As String

        IdentifySectionRecord = False
		rlngFKSection = - 1
		
		For intCount = 1 To vcolSections.Count
            objSection = vcolSections.Item(intCount)
            ' Case-insensitive match on the untrimmed input; the first matching record in
            ' collection order wins.
            If UCase(objSection.Section) = UCase(vstrSection) Then
                rlngFKSection = objSection.PKSection
                IdentifySectionRecord = True
				Exit For 
			End If
			objSection = Nothing
		Next intCount
		
		' Not able to identify so add Section as new record
		If rlngFKSection = - 1 Then
			' The new record uses the raw, untrimmed input for both Section and Description.
			Dim objSectionAdd As New VELRERIX.clsSection
			With objSectionAdd
				.Section = vstrSection
				.Description = vstrSection
			End With
            ' Returns the insert call's result, with rlngFKSection passed to it. vcolSections is
            ' not extended, so a second call with the same unknown name against the same
            ' collection inserts another record.
            IdentifySectionRecord = gobjVELRERIX.TorteTecInsertEntity("Section", objSectionAdd, rlngFKSection)
		End If
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		' This handler relabels errors whose source equals the application title, not the fixed
		' "NORSAVEL" used elsewhere in this module.
		If UCase(objPError.Source) = UCase(My.Application.Info.Title) Then
			objPError.Source = "modLookUps.IdentifySectionRecord"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
	''' <summary>
	''' Loads every Section row for IdentifySectionRecord; the collection is created when Nothing.
	''' </summary>
	Public Function SelectSectionRecords(ByRef rcolSections As VELRERIX.clsSections) As Boolean
		
		On Error GoTo PROC_ERR
		
		If rcolSections Is Nothing Then
			rcolSections = New VELRERIX.clsSections
		End If
		
		SelectSectionRecords = gobjVELRERIX.TorteTecSelectEntities("Section", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.All, rcolSections, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.SortOrder_None)
		
PROC_EXIT: 
		Exit Function
		
PROC_ERR: 
		
		Dim objPError As ErrObject
		
		objPError = Err
		
		If UCase(objPError.Source) = UCase(My.Application.Info.Title) Then
			objPError.Source = "modLookUps.SelectSectionRecords"
		End If
		
		objPError.Raise(Err.Number, objPError.Source, Err.Description)
		objPError = Nothing
		
		GoTo PROC_EXIT
	End Function
	
End Module
