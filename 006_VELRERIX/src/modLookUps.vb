Option Strict Off
Option Explicit On


''' <summary>
''' Loads lookup and entity tables and turns text from imported data into keys. The Identify
''' routines handle a miss in three ways: -1 with False; the first row's key with False; or -1 with
''' True (VPDBName and VPCompanyRef). Callers must know which one applies.
''' </summary>
Module modLookUps
	' -----------------------------------------------------------------------------------
	' Module:       modLookUps
	' Description:  Access routines for LookUp Tables
	' -----------------------------------------------------------------------------------
	
	' -----------------------------------------------------------------------------------
	' Module Scope Objects and Variables
	' -----------------------------------------------------------------------------------
	Const gstr_PROJECT_NAME As String = "QTAC1415BL"
	''' <summary>
	''' Used to build the procedure names reported by the tax year and VPDB name lookups.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "modLookUps"
	''' <summary>
	''' A single clsQTACBL instance serves every routine in the module, and all database reads and
	''' writes here go through it.
	''' </summary>
	Private gobjVELRERIX As New clsQTACBL
	
	
	Public Function SelectLUBankRecords(ByRef rcolLUBanks As clsLUBanks) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLUBankRecords
		' Purpose:              Selects records from the LUBank
		'                       table.
		' Arguments:
		'   ByRef rcolLUBanks     Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
        '
        If rcolLUBanks Is Nothing Then
            ' A collection is created when the caller passes Nothing, so the loader always fills
            ' an object, and the caller receives it through ByRef.
            rcolLUBanks = New clsLUBanks
        End If

        SelectLUBankRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUBanks, False, False)
        Exit Function
ErrorHandler:
        With Err
            ' The source is replaced only when it equals gstr_PROJECT_NAME, so errors from other
            ' components keep their own source. Only .Source is upper-cased, so the constant must
            ' stay upper-case to ever match. The error is then raised again, so these functions
            ' never return False because of an exception.
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUBankRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function SelectLUPayFrequencyRecords(ByRef rcolLUPayFrequencys As clsLUPayFrequencys) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       SelectLUPayFrequencyRecords
        ' Purpose:              Selects records from the LUPayFrequency
        '                       table.
        ' Arguments:
        '   ByRef rcolLUPayFrequencys      Output collection object
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        If rcolLUPayFrequencys Is Nothing Then
            rcolLUPayFrequencys = New clsLUPayFrequencys
        End If

        SelectLUPayFrequencyRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUPayFrequencys, False, False)
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUPayFrequencyRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function SelectBankAccountRecords(ByRef rcolBankAccounts As clsBankAccounts) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectBankAccountRecords
		' Purpose:              Selects records from the Bank Account
		'                       table.
		' Arguments:
		'   ByRef rcolBankAccounts      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolBankAccounts Is Nothing Then
			rcolBankAccounts = New clsBankAccounts
		End If
		
		SelectBankAccountRecords = gobjVELRERIX.TorteTecSelectEntities("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolBankAccounts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectBankAccountRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	
	Public Function SelectBankAccountforCompanyRecords(ByRef rcolBankAccounts As clsBankAccounts, ByVal vlngPKCompany As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectBankAccountforCompanyRecords
		' Purpose:              Selects records from the BankAccount
		'                       table for a given Company.
		' Arguments:
		'   ByRef rcolBankAccounts      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolBankAccounts Is Nothing Then
			rcolBankAccounts = New clsBankAccounts
		End If
		
		' Company filtering is done by the database layer here, whereas the Identify routines
		' filter collections already in memory.
		SelectBankAccountforCompanyRecords = gobjVELRERIX.TorteTecSelectEmployeeBankAccountsForCompany(vlngPKCompany, rcolBankAccounts)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelecBankAccountforCompanyRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectLUPaymentMethodRecords(ByRef rcolLUPaymentMethods As clsLUPaymentMethods) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLUPaymentMethodRecords
		' Purpose:              Selects records from the LUPaymentMethod
		'                       table.
		' Arguments:
		'   ByRef rcolLUPaymentMethods      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLUPaymentMethods Is Nothing Then
			rcolLUPaymentMethods = New clsLUPaymentMethods
		End If
		
		SelectLUPaymentMethodRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUPaymentMethods, False, False)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUPaymentMethodRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectLUPayrollStatusRecords(ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLUPayrollStatusRecords
		' Purpose:              Selects records from the LUPayrollStatus
		'                       table.
		' Arguments:
		'   ByRef rcolLUPayrollStatuss      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLUPayrollStatuss Is Nothing Then
			rcolLUPayrollStatuss = New clsLUPayrollStatuss
		End If
		
		SelectLUPayrollStatusRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayrollStatus", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUPayrollStatuss, False, False)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUPayrollStatusRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectLUPensionSchemeTypeRecords(ByRef rcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, ByRef rcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLUPensionSchemeTypeRecords
		' Purpose:              Selects records from the LUPensionSchemeType
		'                       table.
		' Arguments:
		'   ByRef rcolLUPensionSchemeTypesMain      Output collection object
		'   ByRef rcolLUPensionSchemeTypesAdd       Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLUPensionSchemeTypesMain Is Nothing Then
			rcolLUPensionSchemeTypesMain = New clsLUPensionSchemeTypes
		End If
		If rcolLUPensionSchemeTypesAdd Is Nothing Then
			rcolLUPensionSchemeTypesAdd = New clsLUPensionSchemeTypes
		End If
		
		' The same table is read twice with the two flags swapped, filling the main list and then
		' the additional list.
		SelectLUPensionSchemeTypeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUPensionSchemeTypesMain, True, False)
		' This assignment replaces the first, so the function's result reflects only the second
		' read.
		SelectLUPensionSchemeTypeRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUPensionSchemeTypesAdd, False, True)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUPensionSchemeTypeRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectLUTaxYearRecords(ByRef rcolLUTaxYears As clsLUTaxYears) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLUTaxYearRecords
		' Purpose:              Selects records from the LUTaxYear
		'                       table.
		' Arguments:
		'   ByRef rcolLUTaxYears      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLUTaxYears Is Nothing Then
			rcolLUTaxYears = New clsLUTaxYears
		End If
		
		SelectLUTaxYearRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUTaxYears, False, False)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUTaxYearRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

    Public Function SelectLUSenderRecords(ByRef rcolLUSenders As clsLUSenders) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       SelectLUSenderRecords
        ' Purpose:              Selects records from the LUSender
        '                       table.
        ' Arguments:
        '   ByRef rcolLUSenders      Output collection object
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        If rcolLUSenders Is Nothing Then
            rcolLUSenders = New clsLUSenders
        End If

        SelectLUSenderRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUSender", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUSenders, False, False)
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUSenderRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function SelectLUBACSFileFormatRecords(ByRef rcolLUBACSFileFormats As clsLUBACSFileFormats) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       SelectLUBACSFileFormatRecords
        ' Purpose:              Selects records from the LUBACSFileFormat
        '                       table.
        ' Arguments:
        '   ByRef rcolLUBACSFileFormats      Output collection object
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        If rcolLUBACSFileFormats Is Nothing Then
            rcolLUBACSFileFormats = New clsLUBACSFileFormats
        End If

        SelectLUBACSFileFormatRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUBACSFileFormat", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUBACSFileFormats, False, False)
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUBACSFileFormatRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function SelectLUVPDBNameRecords(ByRef rcolLUVPDBNames As clsLUVPDBNames) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       SelectLUVPDBNameRecords
        ' Purpose:              Selects records from the LUVPDBName
        '                       table.
        ' Arguments:
        '   ByRef rcolLUVPDBNames      Output collection object
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        If rcolLUVPDBNames Is Nothing Then
            rcolLUVPDBNames = New clsLUVPDBNames
        End If

        SelectLUVPDBNameRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUVPDBName", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUVPDBNames, False, False)
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUVPDBNameRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function IdentifyGeneralLedgerRecord(ByVal vlngPKCompany As Integer, ByVal vstrGLCode As String, ByVal vcolGeneralLedgers As clsGeneralLedgers, ByRef rlngPKGeneralLedger As Integer) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       IdentifyGeneralLedgerRecord
        ' Purpose:              Will loop through the collection of General Ledgers
        '                       collection until a matching description is found, and
        '                       then return the Primary Key value, or the None value.
        ' Arguments:            vlngPKCompany           The company to return the none Ledger for
        '                       vstrGLCode         The Ledger to find the Primary Key for
        '                       vcolGeneralLedgers      The collection to search
        '   ByRef rlngPKGeneralLedger               Output Primary Key value
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        Dim mintIndex As Integer
        Dim mobjGeneralLedger As clsGeneralLedger
        '
        On Error GoTo ErrorHandler
        '
        Dim mblnReturn As Boolean

        ' For a non-blank code with no match, the key stays -1 and the result is False.
        rlngPKGeneralLedger = -1
        ' Loop through the collection to match Ledger and return Primary key.
        If Trim(vstrGLCode) <> "" Then
            ' A non-blank code is compared trimmed and case-sensitively. The loop does not stop at
            ' a match, so if codes are duplicated the last matching row's key is kept.
            For mintIndex = 1 To vcolGeneralLedgers.Count
                mobjGeneralLedger = vcolGeneralLedgers.Item(mintIndex)
                If mobjGeneralLedger.GLCode = Trim(vstrGLCode) Then
                    rlngPKGeneralLedger = mobjGeneralLedger.PKGeneralLedger
                    mblnReturn = True
                End If
                mobjGeneralLedger = Nothing
            Next
        Else
            ' A blank code first looks for a row whose own GLCode is blank.
            For mintIndex = 1 To vcolGeneralLedgers.Count
                With vcolGeneralLedgers.Item(mintIndex)
                    If .GLCode = Trim(vstrGLCode) Then
                        rlngPKGeneralLedger = .PKGeneralLedger
                        mblnReturn = True
                    End If
                End With
            Next
            ' TTP 1528 Ledger none bug
            ' The 'None' General Ledger does not exist
            ' therefore was not found and therefore the
            ' Primary Key value was not assigned.
            If rlngPKGeneralLedger = -1 Then
                ' The key then comes from the company's None ledger. The function's result stays
                ' False on this path even when a key is supplied, so callers must judge by the
                ' key.
                gobjVELRERIX.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, rlngPKGeneralLedger)
            End If
            ' TTP 1528 end
        End If
        IdentifyGeneralLedgerRecord = mblnReturn
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyGeneralLedgerRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	Public Function IdentifyLUPayFrequencyRecord(ByVal vstrPayFrequency As String, ByVal vcolLUPayFrequencys As clsLUPayFrequencys, ByRef rlngPKLUPayFrequency As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLUPayFrequencyRecord
		' Purpose:              Will loop through the collection of Pay
		'                       Frequencys collection until a matching description
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrPayFrequency        Pay Frequency description
		'                       vcolLUPayFrequencys     The collection to search
		'   ByRef rlngPKLUPayFrequency     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjLUPayFrequency As clsLUPayFrequency
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKLUPayFrequency = - 1
		' Loop through the collection to match Frequency and return Primary key.
		For mintIndex = 1 To vcolLUPayFrequencys.Count
			mobjLUPayFrequency = vcolLUPayFrequencys.Item(mintIndex)
			' Each row is tested for an exact, case-insensitive match and then for the same first
			' letter before the next row is tried. So a one-letter code such as "M" finds the
			' first row starting with M, and an earlier row sharing the first letter is returned
			' ahead of a later exact match. The input is not trimmed, so a leading space defeats
			' both tests.
			If UCase(mobjLUPayFrequency.PayFrequency) = UCase(vstrPayFrequency) Then
                rlngPKLUPayFrequency = mobjLUPayFrequency.PKLUPayFrequency
                mblnReturn = True
                Exit For
            ElseIf Left(UCase(mobjLUPayFrequency.PayFrequency), 1) = Left(UCase(vstrPayFrequency), 1) Then
                rlngPKLUPayFrequency = mobjLUPayFrequency.PKLUPayFrequency
                mblnReturn = True
                Exit For
            End If
			mobjLUPayFrequency = Nothing
		Next 
		If rlngPKLUPayFrequency = - 1 Then
            ' On a miss the first row's key is returned with False, so the output is always a key
            ' from the table. This reads Item(1) and relies on the collection holding at least one
            ' row.
            rlngPKLUPayFrequency = vcolLUPayFrequencys.Item(1).PKLUPayFrequency
            mblnReturn = False
		End If
		IdentifyLUPayFrequencyRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUPayFrequencyRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyLUPayrollStatusRecord(ByVal vstrPayrollStatus As String, ByVal vcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rlngPKLUPayrollStatus As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLUPayrollStatusRecord
		' Purpose:              Will loop through the collection of Payroll Status
		'                       collection until a matching description
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrPayrollStatus        Payroll Status description
		'                       vcolLUPayrollStatuss     The collection to search
		'   ByRef rlngPKLUPayrollStatus     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjLUPayrollStatus As clsLUPayrollStatus
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKLUPayrollStatus = - 1
		' Loop through the collection to match Payroll Status and return Primary key.
		For mintIndex = 1 To vcolLUPayrollStatuss.Count
			mobjLUPayrollStatus = vcolLUPayrollStatuss.Item(mintIndex)
			' Statuses are compared case-insensitively and the input is not trimmed.
			If UCase(mobjLUPayrollStatus.PayrollStatus) = UCase(vstrPayrollStatus) Then
				rlngPKLUPayrollStatus = mobjLUPayrollStatus.PKLUPayrollStatus
				mblnReturn = True
				Exit For
			End If
			mobjLUPayrollStatus = Nothing
		Next 
		If rlngPKLUPayrollStatus = - 1 Then
			' On a miss the first row's key is returned with False. This reads Item(1) and relies
			' on at least one row.
			rlngPKLUPayrollStatus = vcolLUPayrollStatuss.Item(1).PKLUPayrollStatus
			mblnReturn = False
		End If
		IdentifyLUPayrollStatusRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUPayrollStatusRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	' ----------------------------------------------------------------------
	' Procedure :   IdentifyLUTaxYearRecord
	' Arguments :   String => Udt TaxYear value
	'               clsLUTaxYears collection required to be searched
	'               [ByRef] Integer => PKLUTaxYear
	' Returns   :   Boolean to indicate success or failure
	' Purpose   :   Routine to return database PKLUTaxYear value by
	'               matching Udt TaxYear value to TaxYear field in
	'               database.
	' ----------------------------------------------------------------------
	Public Function IdentifyLUTaxYearRecord(ByVal vstrUdtTaxYear As String, _
											ByVal vcolLUTaxYears As clsLUTaxYears, _
											ByRef rlngPKLUTaxYear As Integer) As Boolean

		Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".IdentifyLUTaxYearRecord"

		Dim mblnFoundIt As Boolean
		Dim mintLoop As Integer
		Dim mstrUdtTaxYear As String
		Dim mobjLUTaxYear As clsLUTaxYear

		On Error GoTo ErrorHandler

		rlngPKLUTaxYear = -1

		mstrUdtTaxYear = Trim(vstrUdtTaxYear)

		For mintLoop = 1 To vcolLUTaxYears.Count
			mobjLUTaxYear = vcolLUTaxYears.Item(mintLoop)

			' The trimmed input must equal TaxYear exactly, including case.
			If mobjLUTaxYear.TaxYear = mstrUdtTaxYear Then
				rlngPKLUTaxYear = mobjLUTaxYear.PKLUTaxYear
				mblnFoundIt = True
				Exit For
			End If

			mobjLUTaxYear = Nothing

		Next

		If rlngPKLUTaxYear = -1 Then
			' On a miss the first row's key is returned with False. This reads Item(1) and relies
			' on at least one row.
			rlngPKLUTaxYear = vcolLUTaxYears.Item(1).PKLUTaxYear
			mblnFoundIt = False
		End If

		IdentifyLUTaxYearRecord = mblnFoundIt

		Exit Function

ErrorHandler:

		With Err
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstrPROCEDURE_NAME
			.Raise(.Number, .Source, .Description)
		End With

	End Function
	
	' ----------------------------------------------------------------------
	' Procedure :   IdentifyLUVPDBNameRecord
	' Arguments :   String => Udt VPDBName value
	'               clsLUVPDBNames collection required to be searched
	'               [ByRef] Integer => PKLUVPDBName
	' Returns   :   Boolean to indicate success or failure
	' Purpose   :   Routine to return database PKLUVPDBName value by
	'               matching Udt VPDBName value to VPDBName field 
	'               in database.
	' ----------------------------------------------------------------------
    Public Function IdentifyLUVPDBNameRecord(ByVal vstrUdtVPDBName As String, _
                                            ByVal vcolLUVPDBNames As clsLUVPDBNames, _
                                            ByRef rlngPKLUVPDBName As Integer) As Boolean

        Const mstrPROCEDURE_NAME As String = mstr_MODULE_NAME & ".IdentifyLUVPDBNameRecord"

        Dim mblnFoundIt As Boolean
        Dim mintLoop As Integer
        Dim mstrUdtVPDBName As String
        Dim mobjLUVPDBName As clsLUVPDBName

        On Error GoTo ErrorHandler

        rlngPKLUVPDBName = -1

        mstrUdtVPDBName = Trim(vstrUdtVPDBName)

        For mintLoop = 1 To vcolLUVPDBNames.Count
            mobjLUVPDBName = vcolLUVPDBNames.Item(mintLoop)

            ' The trimmed input must equal VPDBName exactly, including case.
            If mobjLUVPDBName.VPDBName = mstrUdtVPDBName Then
                rlngPKLUVPDBName = mobjLUVPDBName.PKLUVPDBName
                mblnFoundIt = True
                Exit For
            End If

            mobjLUVPDBName = Nothing

        Next

        ' A miss leaves the key at -1 and still returns True, so callers must test
        ' rlngPKLUVPDBName rather than the result.
        If rlngPKLUVPDBName = -1 Then
            mblnFoundIt = True
        End If

        IdentifyLUVPDBNameRecord = mblnFoundIt

        Exit Function

ErrorHandler:

        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = mstrPROCEDURE_NAME
            .Raise(.Number, .Source, .Description)
        End With

    End Function
    Public Function SelectCompanyRecords(ByRef rcolCompanys As clsCompanys) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectCompanyRecords
		' Purpose:              Selects records from the Company
		'                       table.
		' Arguments:
		'   ByRef rcolCompanys      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolCompanys Is Nothing Then
			rcolCompanys = New clsCompanys
		End If
		
		SelectCompanyRecords = gobjVELRERIX.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectCompanyRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyCompanyRecordByVPCompanyRef(ByVal vstrVPCompanyRef As String, ByVal vcolCompanys As clsCompanys, ByRef rlngPKCompanyId As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyCompanyRecordByVPCompanyRef
		' Purpose:              Will loop through the collection of Companys
		'                       collection until a matching VPCompanyRef is found.
		'                       Then will return the Primary Key value of matching
		'                       record.
		' Arguments:            vstrVPCompanyRef        Company.VPCompanyRef value
		'                       vcolCompanys     The collection to search
		'   ByRef rlngPKCompanyId     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
        Dim mobjCompany As clsCompany

        On Error GoTo ErrorHandler
        '
        Dim mblnReturn As Boolean

        rlngPKCompanyId = -1

        For mintIndex = 1 To vcolCompanys.Count
            mobjCompany = vcolCompanys.Item(mintIndex)
            ' Only the input is trimmed; VPCompanyRef is compared as stored, case-insensitively.
            If UCase(mobjCompany.VPCompanyRef) = UCase(Trim(vstrVPCompanyRef)) Then
                rlngPKCompanyId = mobjCompany.PKCompany
                mblnReturn = True
                Exit For
            End If
            mobjCompany = Nothing
        Next

        ' A miss leaves the key at -1 and still returns True, so callers must test rlngPKCompanyId
        ' rather than the result.
        If rlngPKCompanyId = -1 Then
            mblnReturn = True
        End If
        IdentifyCompanyRecordByVPCompanyRef = mblnReturn

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyCompanyRecordByVPCompanyRef"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    Public Function SelectDepartmentRecords(ByRef rcolDepartments As clsDepartments) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       SelectDepartmentRecords
        ' Purpose:              Selects records from the Department
        '                       table.
        ' Arguments:
        '   ByRef rcolDepartments      Output collection object
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        If rcolDepartments Is Nothing Then
            rcolDepartments = New clsDepartments
        End If

        SelectDepartmentRecords = gobjVELRERIX.TorteTecSelectEntities("Department", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolDepartments, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectDepartmentRecords"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	Public Function SelectDepartmentRecordsByCompany(ByRef rcolDepartments As clsDepartments, ByVal vlngPKCompany As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectDepartmentRecordsByCompany
		' Purpose:              Selectd records from the Department table
		'                       Belonging to a compamy.
		' Arguments:
		'   ByRef rcolDepartments      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolDepartments Is Nothing Then
			rcolDepartments = New clsDepartments
		End If
		
		SelectDepartmentRecordsByCompany = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, rcolDepartments)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectDepartmentRecordsByCompany"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyDepartmentRecord(ByVal vstrDepartment As String, ByVal vcolDepartments As clsDepartments, ByRef rlngFKDepartment As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyDepartmentRecord
		' Purpose:              Will loop through the collection of depts
		'                       collection until a matching description
		'                       is found, then return the Primary Key value.
		' Arguments:            vstrDepartment          Deprtment name
		'                       vlngFKCompany           Company object to is assigned to
		'                       vcolDepartments         The collection to search
		'   ByRef rlngFKDepartment        Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjDept As clsDepartment
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean = False
		
		rlngFKDepartment = - 1
		' Loop through the collection to match department and return Primary key.
		If vlngFKCompany = 0 Then
			For mintIndex = 1 To vcolDepartments.Count
				mobjDept = vcolDepartments.Item(mintIndex)
                If UCase(mobjDept.DepartmentName) = UCase(Trim(vstrDepartment)) Then
                    rlngFKDepartment = mobjDept.PKDepartment
                    mblnReturn = True
                    Exit For
                End If
				mobjDept = Nothing
			Next 
		Else
			For mintIndex = 1 To vcolDepartments.Count
				mobjDept = vcolDepartments.Item(mintIndex)
                ' With a company given, both the name and FKCompany must match, so the same name
                ' under another company is ignored.
                If UCase(mobjDept.DepartmentName) = UCase(Trim(vstrDepartment)) And mobjDept.FKCompany = vlngFKCompany Then
                    rlngFKDepartment = mobjDept.PKDepartment
                    mblnReturn = True
                    Exit For
                End If
				mobjDept = Nothing
			Next 
			' The None fallback runs when the name is blank or contains NONE anywhere, compared
			' case-insensitively. "None", "Dept none" and "Nonexecutive" all qualify. The result
			' of the None lookup becomes the function's result.
			If rlngFKDepartment = - 1 And (Trim(vstrDepartment) = "" Or InStr(1, UCase(Trim(vstrDepartment)), "NONE") > 0) Then
                mblnReturn = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Department", vlngFKCompany, rlngFKDepartment)
			End If
		End If
		IdentifyDepartmentRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyDepartmentRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyAdditionDeduction(ByVal vstrDescription As String, ByVal vcolAdditionDeductions As clsAdditionDeductions, ByRef rlngFKAdditionDeduction As Integer, ByVal vlngFKCompany As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyAdditionDeduction
		' Purpose:              Loop through the collection to find
		'                           a reference to the Addition Deduction.
		' Arguments:            vstrdescription - the AddDeduct to find.
		'                       vcolAdditionDeductions - collection to search in.
		'   ByRef rlngFKAdditionDeduction - output - PK.
		' Returns:              True if found
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim objAdditionDeduction As clsAdditionDeduction
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean = False
		
		rlngFKAdditionDeduction = - 1
		' Loop through the collection to match Description and return Primary key.
		For mintIndex = 1 To vcolAdditionDeductions.Count
			objAdditionDeduction = vcolAdditionDeductions.Item(mintIndex)
			' The company is always part of the match, and there is no None or first-row fallback,
			' so a miss gives -1 and False.
			If UCase(objAdditionDeduction.Description) = UCase(Trim(vstrDescription)) And objAdditionDeduction.FKCompany = vlngFKCompany Then
				rlngFKAdditionDeduction = objAdditionDeduction.PKAdditionDeduction
				mblnReturn = True
				Exit For
			End If
			objAdditionDeduction = Nothing
		Next 
		
		IdentifyAdditionDeduction = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyAdditionDeduction"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectDivisionRecords(ByRef rcolDivisions As clsDivisions) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectDivisionRecords
		' Purpose:              Selects records from the Division
		'                       table.
		' Arguments:
		'   ByRef rcolDivisions      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolDivisions Is Nothing Then
			rcolDivisions = New clsDivisions
		End If
		
		SelectDivisionRecords = gobjVELRERIX.TorteTecSelectEntities("Division", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolDivisions, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectDivisionRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectDivisionRecordsforCompany(ByRef rcolDivisions As clsDivisions, ByVal vlngFKCompany As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectDivisionRecordsforCompany
		' Purpose:              Selects divisions from the Divisions table
		'                       under the heading of a compamy.
		' Arguments:
		'   ByRef rcolDivisions      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolDivisions Is Nothing Then
			rcolDivisions = New clsDivisions
		End If
		
		SelectDivisionRecordsforCompany = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngFKCompany, rcolDivisions)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectDivisionRecordsforCompany"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectLocationRecords(ByRef rcolLocations As clsLocations) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLocationRecords
		' Purpose:              Selects records from the Location
		'                       table.
		' Arguments:
		'   ByRef rcolLocations      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLocations Is Nothing Then
			rcolLocations = New clsLocations
		End If
		
		SelectLocationRecords = gobjVELRERIX.TorteTecSelectEntities("Location", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLocations, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLocationRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectLocationRecordsforCompany(ByRef rcolLocations As clsLocations, ByVal vlngPKCompany As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLocationRecordsforCompany
		' Purpose:              Selectd records from the Location table
		'                       belonging to a given heading of a Company.
		' Arguments:
		'   ByRef rcolLocations      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLocations Is Nothing Then
			rcolLocations = New clsLocations
		End If
		
		SelectLocationRecordsforCompany = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, rcolLocations)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLocationRecordsforCompany"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyLuBankRecord(ByVal vstrBankSortCode As String, ByVal vcolLuBanks As clsLUBanks, ByRef rlngFKLuBank As Integer, ByRef rblnNoneValue As Boolean) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLuBankRecord
		' Purpose:              Will loop through the collection of
		'                       LuBanks collection until a matching sort code
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrBankSortCode        Lubank sort code
		'                       vcolLuBanks      The collection to search
		'   ByRef rlngFKLuBank     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        Dim mblnReturn As Boolean = False

        rlngFKLuBank = -1
        ' Loop through the collection to match Lubank and return Primary key.
        For mintIndex As Integer = 1 To vcolLuBanks.Count
            Dim mobjLuBank As clsLUBank = vcolLuBanks.Item(mintIndex)
            ' Sort codes are compared trimmed and case-insensitively, so a blank input matches a
            ' row with a blank sort code.
            If UCase(mobjLuBank.BankSortCode) = UCase(Trim(vstrBankSortCode)) Then
                rlngFKLuBank = mobjLuBank.PKLUBank
                ' A blank sort code marks the None bank. rblnNoneValue is only ever set here and
                ' never cleared, so callers must pass it in as False.
                If mobjLuBank.BankSortCode = "" Then
                    rblnNoneValue = True
                End If
                mblnReturn = True
                Exit For
            End If
            mobjLuBank = Nothing
        Next
        IdentifyLuBankRecord = mblnReturn

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLuBankRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	Public Function IdentifyDivisionRecord(ByVal vstrDivision As String, ByVal vcoldivisions As clsDivisions, ByRef rlngFKdivision As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyDivisionRecord
		' Purpose:              Will loop through the collection of divisions
		'                       collection until a matching divsion name
		'                       is found, then return the Primary Key value.
		' Arguments:            vstrDivision            division name
		'                       vlngFKCompany           Company object to is assigned to
		'                       vcoldivisions           The collection to search
		'   ByRef rlngFKdivision        Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjdivision As clsDivision
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean = False
		
		rlngFKdivision = - 1
		' Loop through the collection to match division and return Primary key.
		If vlngFKCompany = 0 Then
			For mintIndex = 1 To vcoldivisions.Count
				mobjdivision = vcoldivisions.Item(mintIndex)
                If UCase(mobjdivision.DivisionName) = UCase(Trim(vstrDivision)) Then
                    rlngFKdivision = mobjdivision.PKDivision
                    mblnReturn = True
                    Exit For
                End If
				mobjdivision = Nothing
			Next 
		Else
			For mintIndex = 1 To vcoldivisions.Count
				mobjdivision = vcoldivisions.Item(mintIndex)
                ' With a company given, a division of the same name under another company is
                ' ignored.
                If UCase(mobjdivision.DivisionName) = UCase(Trim(vstrDivision)) And mobjdivision.FKCompany = vlngFKCompany Then
                    rlngFKdivision = mobjdivision.PKDivision
                    mblnReturn = True
                    Exit For
                End If
				mobjdivision = Nothing
			Next 
			' The None fallback follows the same rule as departments: a blank name or any name
			' containing NONE, and only when a company is given.
			If rlngFKdivision = - 1 And (Trim(vstrDivision) = "" Or InStr(1, UCase(Trim(vstrDivision)), "NONE") > 0) Then
                mblnReturn = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Division", vlngFKCompany, rlngFKdivision)
			End If
		End If
		IdentifyDivisionRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyDivisionRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyLocationRecord(ByVal vstrLocation As String, ByVal vcolLocations As clsLocations, ByRef rlngFKLocation As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLocationRecord
		' Purpose:              Will loop through the collection of Locations
		'                       collection until a matching Location name
		'                       is found, then return the Primary Key value.
		' Arguments:            vstrLocation            Location name
		'                       vlngFKCompany           Company object to is assigned to
		'                       vcolLocations         The collection to search
		'   ByRef rlngFKLocation        Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjLocation As clsLocation
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean = False
		
		rlngFKLocation = - 1
		' Loop through the collection to match Location and return Primary key.
		If vlngFKCompany = 0 Then
			For mintIndex = 1 To vcolLocations.Count
				mobjLocation = vcolLocations.Item(mintIndex)
                If UCase(mobjLocation.LocationName) = UCase(Trim(vstrLocation)) Then
                    rlngFKLocation = mobjLocation.PKLocation
                    mblnReturn = True
                    Exit For
                End If
				mobjLocation = Nothing
			Next 
		Else
			For mintIndex = 1 To vcolLocations.Count
				mobjLocation = vcolLocations.Item(mintIndex)
                ' With a company given, a location of the same name under another company is
                ' ignored.
                If UCase(mobjLocation.LocationName) = UCase(Trim(vstrLocation)) And mobjLocation.FKCompany = vlngFKCompany Then
                    rlngFKLocation = mobjLocation.PKLocation
                    mblnReturn = True
                    Exit For
                End If
				mobjLocation = Nothing
			Next 
			' The None fallback follows the same rule as departments: a blank name or any name
			' containing NONE, and only when a company is given.
			If rlngFKLocation = - 1 And (Trim(vstrLocation) = "" Or InStr(1, UCase(Trim(vstrLocation)), "NONE") > 0) Then
                mblnReturn = gobjVELRERIX.TorteTecSelectPrimaryKeyNone("Location", vlngFKCompany, rlngFKLocation)
			End If
		End If
		IdentifyLocationRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLocationRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function CheckFKLUBank(ByVal vlngFKLUBank As Integer, ByVal vlngPKBankAccount As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       CheckFKLUBank
		' Purpose:              check the LUBank FK value on the Bank Account
		'                       record and assign the given LUBank value
		'                       where it differs.
		' Arguments:            vlngFKLUBank         - LUBank Foreign Key
		'                       vlngPKBankAccount    - Bank Account Primary Key
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean = False
		
		Dim colBankAccounts As New clsBankAccounts
		' Only the one account is loaded by its primary key, into a fresh collection, so Item(1)
		' is that account.
		If gobjVELRERIX.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, colBankAccounts) Then
			' Only a differing FKLUBank is written back. The result is True only when an update
			' ran and succeeded, so False covers an unchanged value and a missing account as well
			' as a failed update.
			If colBankAccounts.Item(1).FKLUBank <> vlngFKLUBank Then
				colBankAccounts.Item(1).FKLUBank = vlngFKLUBank
				mblnReturn = gobjVELRERIX.TorteTecUpdateEntity("BankAccount", colBankAccounts.Item(1))
			End If
		End If
		CheckFKLUBank = mblnReturn
		
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.CheckFKLUBank"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyBankAccountRecord(ByVal vstrBankAcNo As String, ByVal vcolBankAccounts As clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyBankAccountRecord
		' Purpose:              Will loop through the collection of BankAccounts
		'                       collection until a matching BankAccount value
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrBankAcNo        BankAccount value
		'                       vcolBankAccounts      The collection to search
		'   ByRef rlngPKBankAccount     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjBankAccount As clsBankAccount
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKBankAccount = - 1
		' Loop through the collection to match BankAccount value and return Primary key.
		If Trim(vstrBankAcNo) <> "" Then
			For mintIndex = 1 To vcolBankAccounts.Count
				mobjBankAccount = vcolBankAccounts.Item(mintIndex)
				' Account numbers are compared trimmed and case-sensitively.
				If mobjBankAccount.BankAccountNo = Trim(vstrBankAcNo) Then
					rlngPKBankAccount = mobjBankAccount.PKBankAccount
					mblnReturn = True
					Exit For
				End If
				mobjBankAccount = Nothing
			Next 
		End If
		IdentifyBankAccountRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyBankAccountRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyBlankBankAccountRecord(ByVal vcolBankAccounts As clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyBlankBankAccountRecord
		' Purpose:              Will loop through the collection of BankAccounts
		'                       collection until a blank BankAccount is found,
		'                       and then return the Primary Key value.
		' Arguments:            vcolBankAccounts      The collection to search
		'   ByRef rlngPKBankAccount     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjBankAccount As clsBankAccount
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKBankAccount = - 1
		' Loop through collection to find first blank bankaccount
		For mintIndex = 1 To vcolBankAccounts.Count
			mobjBankAccount = vcolBankAccounts.Item(mintIndex)
			' The first row with the Blank flag set wins; a miss gives -1 and False.
			If mobjBankAccount.Blank Then
				rlngPKBankAccount = mobjBankAccount.PKBankAccount
				mblnReturn = True
				Exit For
			End If
			mobjBankAccount = Nothing
		Next 
		IdentifyBlankBankAccountRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyBlankBankAccountRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyLUPaymentMethodRecord(ByVal vstrPaymentMethod As String, ByVal vcolLUPaymentMethods As clsLUPaymentMethods, ByRef rlngPKLUPaymentMethod As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLUPaymentMethodRecord
		' Purpose:              Will loop through the collection of Payment
		'                       Methods collection until a matching description
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrPaymentMethod        Payment Method description
		'                       vcolLUPaymentMethods     The collection to search
		'   ByRef rlngPKLUPaymentMethod     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjLUPaymentMethod As clsLUPaymentMethod
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKLUPaymentMethod = - 1
		' Loop through the collection to match Payment Method and return Primary key.
		For mintIndex = 1 To vcolLUPaymentMethods.Count
			mobjLUPaymentMethod = vcolLUPaymentMethods.Item(mintIndex)
			' The comparison is case-sensitive: the trimmed input must equal the stored
			' description exactly.
			If mobjLUPaymentMethod.PaymentMethod = Trim(vstrPaymentMethod) Then
				rlngPKLUPaymentMethod = mobjLUPaymentMethod.PKLUPaymentMethod
				mblnReturn = True
				Exit For
			End If
			mobjLUPaymentMethod = Nothing
		Next 
		If rlngPKLUPaymentMethod = - 1 Then
			' On a miss the first row's key is returned with False. This reads Item(1) and relies
			' on at least one row.
			rlngPKLUPaymentMethod = vcolLUPaymentMethods.Item(1).PKLUPaymentMethod
			mblnReturn = False
		End If
		IdentifyLUPaymentMethodRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUPaymentMethodRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

    Public Function IdentifyLUBACSFileFormat(ByVal vstrBACSFileFormat As String, ByVal vcolLUBACSFileFormats As clsLUBACSFileFormats, ByRef rlngPKLUBACSFileFormat As Integer) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       IdentifyLUBACSFileFormat
        ' Purpose:              Will loop through the collection of BACS
        '                       File Formats collection until a matching description
        '                       is found, and then return the Primary Key value.
        ' Arguments:            vstrBACSFileFormat        BACS File Format description
        '                       vcolLUBACSFileFormats     The collection to search
        '   ByRef rlngPKLUBACSFileFormat     Output Primary Key value
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        Dim mintIndex As Integer
        Dim mobjLUBACSFileFormat As clsLUBACSFileFormat
        '
        On Error GoTo ErrorHandler
        '
        Dim mblnReturn As Boolean

        rlngPKLUBACSFileFormat = -1
        ' Loop through the collection to match File Format and return Primary key.
        For mintIndex = 1 To vcolLUBACSFileFormats.Count
            mobjLUBACSFileFormat = vcolLUBACSFileFormats.Item(mintIndex)
            ' The comparison is case-sensitive on the trimmed input.
            If mobjLUBACSFileFormat.BACSFileFormat = Trim(vstrBACSFileFormat) Then
                rlngPKLUBACSFileFormat = mobjLUBACSFileFormat.PKLUBACSFileFormat
                mblnReturn = True
                Exit For
            End If
            mobjLUBACSFileFormat = Nothing
        Next
        If rlngPKLUBACSFileFormat = -1 Then
            ' On a miss the first row's key is returned with False. This reads Item(1) and relies
            ' on at least one row.
            rlngPKLUBACSFileFormat = vcolLUBACSFileFormats.Item(1).PKLUBACSFileFormat
            mblnReturn = False
        End If
        IdentifyLUBACSFileFormat = mblnReturn
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUBACSFileFormat"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function IdentifyLUSenderRecord(ByVal vstrSender As String, ByVal vcolLUSenders As clsLUSenders, ByRef rlngPKLUSender As Integer) As Boolean
        ' ----------------------------------------------------------------
        ' Procedure Name:       IdentifyLUSenderRecord
        ' Purpose:              Will loop through the collection of
        '                       Senders collection until a matching description
        '                       is found, and then return the Primary Key value.
        ' Arguments:            vstrSender        Sender description
        '                       vcolLUSenders     The collection to search
        '   ByRef rlngPKLUSender     Output Primary Key value
        ' Returns:              True if successful and no errors
        ' ----------------------------------------------------------------
        Dim mintIndex As Integer
        Dim mobjLUSender As clsLUSender
        '
        On Error GoTo ErrorHandler
        '
        Dim mblnReturn As Boolean

        rlngPKLUSender = -1
        ' Loop through the collection to match Sender and return Primary key.
        For mintIndex = 1 To vcolLUSenders.Count
            mobjLUSender = vcolLUSenders.Item(mintIndex)
            ' Both sides are lower-cased, so the comparison is case-insensitive; only the input is
            ' trimmed.
            If LCase(mobjLUSender.Sender) = LCase(Trim(vstrSender)) Then
                rlngPKLUSender = mobjLUSender.PKLUSender
                mblnReturn = True
                Exit For
            End If
            mobjLUSender = Nothing
        Next
        If rlngPKLUSender = -1 Then
            ' On a miss the first row's key is returned with False. This reads Item(1) and relies
            ' on at least one row.
            rlngPKLUSender = vcolLUSenders.Item(1).PKLUSender
            mblnReturn = False
        End If
        IdentifyLUSenderRecord = mblnReturn
        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUSenderRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    Public Function SelectTargetLUTitleRecords(ByRef rcolLUTitles As clsLUTitles) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectTargetLUTitleRecords
		' Purpose:              Selects records from the LUTitle
		'                       table.
		' Arguments:
		'   ByRef rcolLUTitles      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolLUTitles Is Nothing Then
			rcolLUTitles = New clsLUTitles
		End If
		
		SelectTargetLUTitleRecords = gobjVELRERIX.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUTitles, False, False)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectTargetLUTitleRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Unlike most loaders here, no collection is created when Nothing is passed;
	''' rcolGeneralLedgers goes to TorteTecSelectEntities as given.
	''' </summary>
	Public Function SelectGLRecords(ByRef rcolGeneralLedgers As clsGeneralLedgers) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectGLRecords
		' Purpose:              Selects records from the General Ledger
		'                       table.
		' Arguments:
		'   ByRef rcolGeneralLedgers      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		SelectGLRecords = gobjVELRERIX.TorteTecSelectEntities("GeneralLedger", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolGeneralLedgers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectGLRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyLUPensionSchemeRecord(ByVal vstrDescription As String, ByVal vcolLUPensionSchemes As clsLUPensionSchemeTypes, ByRef rlngPKLUPensionScheme As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLUPensionSchemeRecord
		' Purpose:              Will loop through the collection of Pension
		'                       Scheme Types collection until a matching description
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrDescription        Pension Scheme Type description
		'                       vcolLUPensionSchemes     The collection to search
		'   ByRef rlngPKLUPensionScheme     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjLUPensionSchemeType As clsLUPensionSchemeType
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKLUPensionScheme = - 1
		' Loop through the collection to match Description and return Primary key.
		For mintIndex = 1 To vcolLUPensionSchemes.Count
			mobjLUPensionSchemeType = vcolLUPensionSchemes.Item(mintIndex)
			' The comparison is case-sensitive on the trimmed input. Either the main or the
			' additional list from SelectLUPensionSchemeTypeRecords can be searched.
			If mobjLUPensionSchemeType.Description = Trim(vstrDescription) Then
				rlngPKLUPensionScheme = mobjLUPensionSchemeType.PKLUPensionSchemeType
				mblnReturn = True
				Exit For
			End If
			mobjLUPensionSchemeType = Nothing
		Next 
		If rlngPKLUPensionScheme = - 1 Then
			' On a miss the first row's key is returned with False. This reads Item(1) and relies
			' on at least one row.
			rlngPKLUPensionScheme = vcolLUPensionSchemes.Item(1).PKLUPensionSchemeType
			mblnReturn = False
		End If
		IdentifyLUPensionSchemeRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUPensionSchemeRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyLUAEORecord(ByVal vstrAEO As String, ByVal vcolLUAEOs As clsLUAEOs, ByRef rlngPKLUAEO As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyLUAEORecord
		' Purpose:              Will loop through the collection of
		'                       AEOs collection until a matching description
		'                       is found, and then return the Primary Key value.
		' Arguments:            vstrAEO        AEO description
		'                       vcolLUAEOs     The collection to search
		'   ByRef rlngPKLUAEO     Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjLUAEO As clsLUAEO
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean
		
		rlngPKLUAEO = - 1
		' Loop through the collection to match AEO and return Primary key.
		For mintIndex = 1 To vcolLUAEOs.Count
			mobjLUAEO = vcolLUAEOs.Item(mintIndex)
			' AEOs are compared case-insensitively and the input is not trimmed.
			If UCase(mobjLUAEO.Description) = UCase(vstrAEO) Then
				rlngPKLUAEO = mobjLUAEO.PKLUAEO
				mblnReturn = True
				Exit For
			End If
			mobjLUAEO = Nothing
		Next 
		If rlngPKLUAEO = - 1 Then
			' On a miss the first row's key is returned with False. This reads Item(1) and relies
			' on at least one row.
			rlngPKLUAEO = vcolLUAEOs.Item(1).PKLUAEO
			mblnReturn = False
		End If
		IdentifyLUAEORecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyLUAEORecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' As with SelectGLRecords, no collection is created when Nothing is passed; rcolLUAEOs goes to
	''' TorteTecSelectEntities as given.
	''' </summary>
	Public Function SelectLUAEORecords(ByRef rcolLUAEOs As clsLUAEOs) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectLUAEORecords
		' Purpose:              Selects records from the LUAEO table
		' Arguments:
		'   ByRef rcolLUAEOs      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		SelectLUAEORecords = gobjVELRERIX.TorteTecSelectEntities("LUAEO", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolLUAEOs, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectLUAEORecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyPrinterRecord(ByVal vstrPrinter As String, ByVal vcolPrinters As clsPrinters, ByRef rlngFKPrinter As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyPrinterRecord
		' Purpose:              Will loop through the collection of Printers
		'                       collection until a matching DeviceName is found,
		'                       then return the Primary Key value.
		' Arguments:            vstrPrinter            Devicename
		'                       vcolPrinters         The collection to search
		'   ByRef rlngFKPrinter        Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
        On Error GoTo ErrorHandler
        '
        Dim mblnReturn As Boolean = False

        rlngFKPrinter = -1
        ' Loop through the collection to match printer and return Primary key.
        For mintIndex As Integer = 1 To vcolPrinters.Count
            Dim mobjPrinter As clsPrinter = vcolPrinters.Item(mintIndex)
            ' Device names are compared trimmed and case-insensitively; a miss gives -1 and False.
            If UCase(mobjPrinter.DeviceName) = UCase(Trim(vstrPrinter)) Then
                rlngFKPrinter = mobjPrinter.PKPrinter
                mblnReturn = True
                Exit For
            End If
            mobjPrinter = Nothing
        Next
        IdentifyPrinterRecord = mblnReturn

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyPrinterRecord"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
	
	Public Function SelectPrinterRecords(ByRef rcolPrinters As clsPrinters) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectPrinterRecords
		' Purpose:              Selects records from the Printer
		'                       table.
		' Arguments:
		'   ByRef rcolPrinters      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolPrinters Is Nothing Then
			rcolPrinters = New clsPrinters
		End If
		
		SelectPrinterRecords = gobjVELRERIX.TorteTecSelectEntities("Printer", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolPrinters, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectPrinterRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifyReportRecord(ByVal vlngReportId As Integer, ByVal vcolReports As clsReports, ByRef rlngFKReport As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyReportRecord
		' Purpose:              Will loop through the collection of Reports
		'                       collection until a matching Report Number is found,
		'                       then return the Primary Key value.
		' Arguments:            vlngReportId          Report Number
		'                       vcolReports         The collection to search
		'   ByRef rlngFKReport        Output Primary Key value
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjReport As clsReport
		'
		On Error GoTo ErrorHandler
		'
		Dim mblnReturn As Boolean = False
		
		rlngFKReport = - 1
		' Loop through the collection to match Report and return Primary key.
		For mintIndex = 1 To vcolReports.Count
			mobjReport = vcolReports.Item(mintIndex)
			' Both sides are turned into text before comparing, so a stored value carrying leading
			' zeros or spaces does not equal the number.
			If UCase(CStr(mobjReport.ReportNumber)) = UCase(CStr(vlngReportId)) Then
				rlngFKReport = mobjReport.PKReport
				mblnReturn = True
				Exit For
			End If
			mobjReport = Nothing
		Next 
		IdentifyReportRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyReportRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectReportRecords(ByRef rcolReports As clsReports) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectReportRecords
		' Purpose:              Selects records from the Report
		'                       table.
		' Arguments:
		'   ByRef rcolReports      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolReports Is Nothing Then
			rcolReports = New clsReports
		End If
		
		SelectReportRecords = gobjVELRERIX.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolReports, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectReportRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectContactRecords(ByRef rcolContacts As clsContacts) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectContactRecords
		' Purpose:              Selects records from the Contact
		'                       table.
		' Arguments:
		'   ByRef rcolContacts      Output collection object
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		'
		If rcolContacts Is Nothing Then
			rcolContacts = New clsContacts
		End If
		
		SelectContactRecords = gobjVELRERIX.TorteTecSelectEntities("Contact", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolContacts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.SelectContactRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' Returns True only for a matched employee who is not a leaver. A matched leaver gives False
	''' with its key; a miss gives False with -1.
	''' </summary>
	Public Function IdentifyEmployeeRecordByStaffNo(ByVal vstrStaffNO As String, ByVal vcolEmployeesForCompanys As clsEmployeesForCompanys, ByRef rlngFKEmployee As Integer, ByRef rblnLeaver As Boolean) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyEmployeeRecordByStaffNo
		' Purpose:              Return Employee PK value from input Staff No
		' Arguments:            vstrStaffNo - value to identify
		'                       vcolEmployeesForCompanys - collection to search.
		'                       rlngFKEmployee
		'                       rblnLeaver - boolean to indicate the employee
		'                           is a leaver.
		' Returns:              True if successful and no errors
		' ----------------------------------------------------------------
		Dim mintLoop2 As Integer
		Dim mstrZeroes As String = ""
		Dim mlngLength As Integer
		Dim mobjLUPayrollStatuss As New clsLUPayrollStatuss
		Dim mlngPKLivingStatus As Integer
		'
		On Error GoTo ErrorHandler
		'
		IdentifyEmployeeRecordByStaffNo = False
		rblnLeaver = False
		rlngFKEmployee = - 1
        ' Both copies start from the trimmed input. mstrWithLeadingZeros keeps the zeros as typed,
        ' so a stored number equal to the input exactly is found on the first pass whatever its
        ' padding.
        Dim mstrWithoutLeadingZeros As String = Trim(vstrStaffNO)
        Dim mstrWithLeadingZeros As String = Trim(vstrStaffNO)

        ' Leading zeros are stripped so that each padded candidate below can be rebuilt from the
        ' bare digits; "00123" becomes "123". An input made only of zeros is stripped to nothing,
        ' and the length loop then starts at 0.
        Do While Len(mstrWithoutLeadingZeros) <> 0
            If Left(mstrWithoutLeadingZeros, 1) = "0" Then
                mstrWithoutLeadingZeros = Right(mstrWithoutLeadingZeros, Len(mstrWithoutLeadingZeros) - 1)
            Else
                Exit Do
            End If
        Loop

        ' The payroll statuses are read from the database on every call, that is, once per staff
        ' number looked up.
        Call SelectLUPayrollStatusRecords(mobjLUPayrollStatuss)
        ' The key of the status described as "Left" marks leavers. If no such row exists,
        ' IdentifyLUPayrollStatusRecord falls back to the first status's key, and employees
        ' holding that status are then treated as leavers.
        Call IdentifyLUPayrollStatusRecord("Left", _
            mobjLUPayrollStatuss, mlngPKLivingStatus)

        ' Candidate lengths run from the stripped length up to 14 characters, adding one leading
        ' zero per pass. For example, "123" is tried as "123", then "0123", then "00123", and so
        ' on until eleven zeros give a 14-character value. A stripped number longer than 14
        ' characters skips this loop entirely, so the result is False with rlngFKEmployee left at
        ' -1.
        For mlngLength = Len(mstrWithoutLeadingZeros) To 14
            ' Each length is tried across the whole collection before the next length. An unpadded
            ' match therefore wins over a padded one, and within one length the first employee in
            ' collection order wins.
            For mintLoop2 = 1 To vcolEmployeesForCompanys.Count
                ' In the second test only the stored StaffNo is upper-cased, so any letters in the
                ' raw input must already be upper-case for that test to match. The first test
                ' upper-cases both sides.
                With vcolEmployeesForCompanys.Item(mintLoop2)

                    '<----TTP 1186
                    ' There are several employees with numbers longer than 14 digits
                    ' which cause this procedure to return the wrong (an old leaver)
                    ' Employee PK vlaue 
                    If UCase(.StaffNo) = mstrZeroes & UCase(mstrWithoutLeadingZeros) _
                        Or UCase(.StaffNo) = mstrWithLeadingZeros Then

                        ' A leaver still hands back its key, but the function returns False with
                        ' rblnLeaver True. Callers tell a leaver from a miss by rlngFKEmployee
                        ' being other than -1.
                        If .FKLUPayrollStatus = mlngPKLivingStatus Then
                            rblnLeaver = True
                            IdentifyEmployeeRecordByStaffNo = False
                            rlngFKEmployee = .PKEmployee
                        Else
                            rblnLeaver = False
                            rlngFKEmployee = .PKEmployee
                            IdentifyEmployeeRecordByStaffNo = True
                        End If
                        ' This leaves only the employee loop; the test after the loop is what
                        ' stops the length loop.
                        Exit For
                    End If
                    ' TTP 1186 ---->

                End With
            Next
            ' rblnLeaver is cleared on entry, so only a match made by this call ends the search.
            If rblnLeaver Or IdentifyEmployeeRecordByStaffNo Then
                ' leaver has now been found
                Exit For
            End If
            mstrZeroes = mstrZeroes & "0"
        Next

        If rlngFKEmployee = -1 Then
            IdentifyEmployeeRecordByStaffNo = False
        End If

        Exit Function

ErrorHandler:
        With Err
            If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyEmployeeRecordByStaffNo"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
	
	Public Function IdentifyCompanyRecordByClientNumber(ByVal vstrClientNumber As String, ByVal vcolCompanys As clsCompanys, ByRef rlngPKCompany As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       IdentifyCompanyRecordByClientNumber
		' Purpose:              Use the client number passed in and return
		'                       the PK of the matchung company.
		' Arguments:            vstrClientNumber - input
		'                       vcolCompanys - collection to search
		'   rlngPKCompany - output
		' Returns:              True if successful
		' ----------------------------------------------------------------
		Dim mintIndex As Integer
		Dim mobjCompany As clsCompany
		'
		On Error GoTo ErrorHandler
		'
		Dim mblngReturn As Boolean = False
		
		rlngPKCompany = - 1
		For mintIndex = 1 To vcolCompanys.Count
			mobjCompany = vcolCompanys.Item(mintIndex)
			' Client numbers are compared case-insensitively and the input is not trimmed.
			If UCase(mobjCompany.ClientNumber) = UCase(vstrClientNumber) Then
				rlngPKCompany = mobjCompany.PKCompany
				mblngReturn = True
				Exit For
			End If
			mobjCompany = Nothing
		Next 
		If rlngPKCompany = - 1 Then
			mblngReturn = False
		End If
		IdentifyCompanyRecordByClientNumber = mblngReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.IdentifyCompanyRecordByClientNumber"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function ReturnPayMethodFromEnum(ByRef rstrPayMethod As String, ByVal vlngPayMethod As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       ReturnPayMethodFromEnum
		' Purpose:              Assign paymethod Udt value from
		'                       Emliyee Data Entry enumberation
		' Arguments:            rstrPayMethod - output
		'                       vlngPayMethod - input
		' Returns:              True if successful
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		Dim mblnReturn As Boolean = True
		
		' IdentifyLUPaymentMethodRecord compares case-sensitively, so these spellings must match
		' the stored descriptions exactly when passed there.
		Select Case vlngPayMethod
			Case qgPayMethod.qgCash
				rstrPayMethod = "Cash"
			Case qgPayMethod.qgCheque
				rstrPayMethod = "Cheque"
			Case qgPayMethod.qgGiro
				rstrPayMethod = "Giro"
			Case qgPayMethod.qgBobs
				rstrPayMethod = "BOBS"
			Case qgPayMethod.qgAutopay
				rstrPayMethod = "Autopay"
			Case qgPayMethod.qgBacs
				rstrPayMethod = "BACS"
			Case qgPayMethod.qgFaxPay
				rstrPayMethod = "Faxpay"
			Case qgPayMethod.qgTelepay
				rstrPayMethod = "Telepay"
			Case qgPayMethod.qgPayflow
				rstrPayMethod = "Pay Flow"
			Case qgPayMethod.qgNA
				rstrPayMethod = "N/A"
			' An unknown value clears the output to an empty string and returns False.
			Case Else
				rstrPayMethod = ""
				mblnReturn = False
		End Select
		ReturnPayMethodFromEnum = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.ReturnPayMethodFromEnum"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function ReturnPayFreqFromEnum(ByRef rstrPayFreq As String, ByVal vlngPayFreq As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       ReturnPayFreqFromEnum
		' Purpose:              Assign pay frequency Udt value from
		'                       Emliyee Data Entry enumberation
		' Arguments:            rstrPayFreq - output
		'                       vlngPayFreq - input
		' Returns:              True if successful
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		
		ReturnPayFreqFromEnum = True
		
		' These upper-case texts match the Select in ReturnEffectiveDate directly, and
		' IdentifyLUPayFrequencyRecord compares case-insensitively.
		Select Case vlngPayFreq
			Case qgPayFrequencyEnum.qgPayFrequencyWeekly
				rstrPayFreq = "WEEKLY"
			Case qgPayFrequencyEnum.qgPayFrequency2Weekly
				rstrPayFreq = "2-WEEKLY"
			Case qgPayFrequencyEnum.qgPayFrequency4Weekly
				rstrPayFreq = "4-WEEKLY"
            Case qgPayFrequencyEnum.qgPayFrequencyMonthly
                rstrPayFreq = "MONTHLY"
			Case qgPayFrequencyEnum.qgPayFrequencyQuarterly
				rstrPayFreq = "QUARTERLY"
			Case qgPayFrequencyEnum.qgPayFrequencyHalfYearly
				rstrPayFreq = "HALF-YEARLY"
			Case qgPayFrequencyEnum.qgPayFrequencyAnnually
				rstrPayFreq = "ANNUAL"
			' An unknown value leaves rstrPayFreq as passed in and returns False.
			Case Else
				ReturnPayFreqFromEnum = False
		End Select
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.ReturnPayFreqFromEnum"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function ReturnPayFreqFromLetter(ByRef rstrPayFreq As String, ByVal vstrPayFreqLetter As String) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       ReturnPayFreqFromLetter
		' Purpose:              Assign pay frequency description from Letter.
		' Arguments:            rstrPayFreq - output
		'                       vstrPayFreqLetter - input
		' Returns:              True if successful
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		
		ReturnPayFreqFromLetter = True
		
		' Letters are case-sensitive, so "m" fails. Each letter is the first character of the text
		' it returns, which is what the first-letter test in IdentifyLUPayFrequencyRecord relies
		' on.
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
				' An unknown letter leaves rstrPayFreq as passed in and returns False.
				ReturnPayFreqFromLetter = False
		End Select
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.ReturnPayFreqFromLetter"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function IdentifySectionRecord(ByVal vstrSection As String, ByVal vcolSections As clsSections, ByRef rlngFKSection As Integer) As Boolean
		' ----------------------------------------------------------------
        ' Procedure Name:       IdentifySectionRecord
        ' Purpose:              Return the FK of a Section record given the
		'                       name of the Section.
		' Arguments:            vstrSection describes the Section
		'                       vcolSections is the collection to be searched for the name
		'   ByRef rlngFKSection returns the PK of the matching Section.
		' Returns:              True if processed without errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		Dim mlngIndex As Integer
		Dim mobjSection As clsSection
		Dim mobjNewSection As clsSection
		Dim mblnReturn As Boolean = False
		rlngFKSection = -1
		For mlngIndex = 1 To vcolSections.Count
			mobjSection = vcolSections.Item(mlngIndex)
			' Section names are compared case-insensitively but without trimming, so " Sales" does
			' not match "Sales".
			If UCase(mobjSection.Section) = UCase(vstrSection) Then
				rlngFKSection = mobjSection.PKSection
				mblnReturn = True
				Exit For
			End If
			mobjSection = Nothing
		Next 
		' A miss inserts a new Section whose name and description are both the raw input, and the
		' insert supplies the new key. vcolSections is not updated, so a caller reusing the same
		' collection must reload it, or the same name is inserted again.
		If rlngFKSection = - 1 Then
			mobjNewSection = New clsSection
			With mobjNewSection
				.Section = vstrSection
				.Description = vstrSection
			End With
			mblnReturn = gobjVELRERIX.TorteTecInsertEntity("Section", mobjNewSection, rlngFKSection)
		End If
		IdentifySectionRecord = mblnReturn
		Exit Function
		
ErrorHandler: 
		With Err 
			' In this routine the source is renamed only when it equals the application title, not
			' gstr_PROJECT_NAME.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modLookUps.IdentifySectionRecord"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function SelectSectionRecords(ByRef rcolSections As clsSections) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       SelectSectionRecords
		' Purpose:              Select records from the Section table.
		' Arguments:            rcolSections - the collection to return the records in
		' Returns:              True if processed without errors
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		
		If rcolSections Is Nothing Then
			rcolSections = New clsSections
		End If
		
		SelectSectionRecords = gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, rcolSections, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		Exit Function
		
ErrorHandler: 
		With Err 
			' As in IdentifySectionRecord, the source is compared with the application title here.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then .Source = "modLookUps.SelectSectionRecords"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	''' <summary>
	''' The date returned is the start of the first calendar row numbered above vintPayPeriod. The
	''' calendar used comes from the pay frequency found by vlngFKPayFreq, together with the
	''' company's calendar rows.
	''' </summary>
	Public Function ReturnEffectiveDate(ByVal vstrPayFrequency As String, ByVal vintPayPeriod As Integer, ByVal vlngFKPayFreq As Long, ByVal vlngFKCompany As Long) As Date
		' ----------------------------------------------------------------
		' Procedure Name:       ReturnEffectiveDate
		' Purpose:              Return the start date of the period that
		'                       follows the given pay period in the
		'                       company's pay calendar.
		' Arguments:            vstrPayFrequency = pay frequency to compare
		'                       vintPayPeriod = pay period number
		'                       vlngFKPayFreq = pay frequency key
		'                       vlngFKCompany = company key
		' Returns:              The effective date
		' ----------------------------------------------------------------
		On Error GoTo ErrorHandler
		
		Dim mintMonth As Integer
		Dim mdtiResult As Date
		Dim mobjWeeks As clsCompanyWeeks
		Dim mobjTwoWeeks As clsCompanyTwoWeeks
		Dim mobjFourWeeks As clsCompanyFourWeeks
		Dim mobjMonths As clsCompanyMonths
		Dim mobjCompanyWeek As clsCompanyWeek
		Dim mobjCompanyTwoWeek As clsCompanyTwoWeek
		Dim mobjCompanyFourWeek As clsCompanyFourWeek
		Dim mobjCompanyMonth As clsCompanyMonth
		Dim mstrPayFrequency As String = ""
		Dim mblnResult As Boolean = False
		Dim mcolLUPayfrequency As New clsLUPayFrequencys
		
		' If the pay frequency row is not found, mstrPayFrequency stays empty and the Case Else
		' branch uses the monthly calendar.
		If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKPayFreq, mcolLUPayfrequency) Then
			' Upper-casing lets the Select below match the description however it is stored.
			mstrPayFrequency = UCase(mcolLUPayfrequency.Item(1).PayFrequency)
		End If
		
		' Period 0 is handled as period 1, so it yields the start of period 2.
		If vintPayPeriod = 0 Then
			vintPayPeriod = 1
		End If
		If (mstrPayFrequency = UCase("Weekly") Or mstrPayFrequency = UCase("2-weekly") Or mstrPayFrequency = UCase("4-weekly")) And (vstrPayFrequency = UCase("Monthly") Or vstrPayFrequency = UCase("Quarterly") Or vstrPayFrequency = UCase("Half-Yearly") Or vstrPayFrequency = UCase("Annual")) Then
			Call ReturnMonthFromWeekNo(vintPayPeriod, mintMonth)
			vintPayPeriod = mintMonth
		ElseIf (mstrPayFrequency = UCase("Monthly") Or mstrPayFrequency = UCase("Quarterly") Or mstrPayFrequency = UCase("Half-Yearly") Or mstrPayFrequency = UCase("Annual")) And (vstrPayFrequency = UCase("Weekly") Or vstrPayFrequency = UCase("2-weekly") Or vstrPayFrequency = UCase("4-weekly")) Then 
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
		If vintPayPeriod = 0 Then vintPayPeriod = 1
		Select Case UCase(mstrPayFrequency)
			Case "WEEKLY"
				mobjWeeks = New clsCompanyWeeks
				' Use the appropriate collection for the company selected.
				If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(vlngFKCompany, mobjWeeks) Then
					' Rows are taken in collection order, and the first week numbered above the
					' period gives the date. With rows in ascending order, period 10 returns the
					' start of week 11.
					For	Each mobjCompanyWeek In mobjWeeks.CollectionObj
						If mobjCompanyWeek.WeekNumber > vintPayPeriod Then
							mdtiResult = mobjCompanyWeek.WeekStartDate
							Exit For
						ElseIf mobjCompanyWeek.WeekNumber = 53 And vintPayPeriod = 53 Then 
							mdtiResult = DateAdd(DateInterval.Day, 1, mobjCompanyWeek.WeekStartDate)
							Exit For
						End If
					Next mobjCompanyWeek
				End If
			Case "2-WEEKLY"
				If vintPayPeriod = 0 Then
					vintPayPeriod = 2
				End If
				mobjTwoWeeks = New clsCompanyTwoWeeks
				' Use the appropriate collection for the company selected.
				If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(vlngFKCompany, mobjTwoWeeks) Then
					' The same rule as the weekly branch applies to the two-weekly calendar: the
					' first row numbered above the period supplies its start date.
					For	Each mobjCompanyTwoWeek In mobjTwoWeeks.CollectionObj
						If mobjCompanyTwoWeek.WeekNumber > vintPayPeriod Then
							mdtiResult = mobjCompanyTwoWeek.WeekStartDate
							Exit For
						ElseIf mobjCompanyTwoWeek.WeekNumber = 54 And vintPayPeriod = 54 Then 
							mdtiResult = DateAdd(DateInterval.Day, 1, mobjCompanyTwoWeek.WeekStartDate)
							Exit For
						End If
					Next mobjCompanyTwoWeek
				End If
			Case "4-WEEKLY"
				mobjFourWeeks = New clsCompanyFourWeeks
				' Use the appropriate collection for the company selected.
				If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(vlngFKCompany, mobjFourWeeks) Then
					' The same rule applies to the four-weekly calendar rows.
					For	Each mobjCompanyFourWeek In mobjFourWeeks.CollectionObj
						If mobjCompanyFourWeek.WeekNumber > vintPayPeriod Then
							mdtiResult = mobjCompanyFourWeek.WeekStartDate
							Exit For
						ElseIf mobjCompanyFourWeek.WeekNumber = 56 And vintPayPeriod = 56 Then 
							mdtiResult = DateAdd(DateInterval.Day, 1, mobjCompanyFourWeek.WeekStartDate)
							Exit For
						End If
					Next mobjCompanyFourWeek
				End If
			' Any frequency other than the three weekly kinds uses the company's monthly calendar.
			' That includes quarterly, half-yearly, annual and an unmatched description.
			Case Else
				mobjMonths = New clsCompanyMonths
				' Use the appropriate collection for the company selected.
				If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(vlngFKCompany, mobjMonths) Then
					For	Each mobjCompanyMonth In mobjMonths.CollectionObj
						' For example, monthly period 3 returns the start of month 4.
						If mobjCompanyMonth.MonthNumber > vintPayPeriod Then
							mdtiResult = mobjCompanyMonth.MonthStartDate
							Exit For
						ElseIf mobjCompanyMonth.MonthNumber = 12 And vintPayPeriod = 12 Then 
							mdtiResult = DateAdd(DateInterval.Day, 1, mobjCompanyMonth.MonthStartDate)
							Exit For
						End If
					Next mobjCompanyMonth
				End If
		End Select
		
		' When no row qualifies, the result is Date's default value (DateTime.MinValue). That
		' happens, for example, with weekly period 52 and no week 53 row, or when the calendar
		' fails to load.
		ReturnEffectiveDate = mdtiResult
		
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.PopEffectivedateCbo"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
	
	Public Function ReturnMonthFromWeekNo(ByVal vlngTxWeek As Integer, ByRef rlngTaxMonth As Integer) As Boolean
		' ----------------------------------------------------------------
		' Procedure Name:       ReturnMonthFromWeekNo
		' Purpose:              Calculate Tax month given a Tax Week.
		'                       Provides a 52 week calendar calulated from
		'                       a 53 week calendar as sixth months of
		'                       Tax Weeks may have a different length.
		' Arguments:            vlngTxWeek
		'   ByRef rlngTaxMonth
		' Returns:              True if successful, false if not.
		' ----------------------------------------------------------------
		'
		On Error GoTo ErrorHandler
		
		' Weeks map to months in blocks of four or five. For example, weeks 1–4 give month 1,
		' weeks 9–13 give month 3, and weeks 48–52 give month 12.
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
			' ReturnEffectiveDate treats 53, 54 and 56 as the final weekly, two-weekly and
			' four-weekly periods; all three map to month 12 here.
			Case 48, 49, 50, 51, 52, 53, 54, 56
				rlngTaxMonth = 12
		End Select
		' Any value not listed, such as 0 or 55, leaves rlngTaxMonth as passed in, and the result
		' is still True.
		ReturnMonthFromWeekNo = True
		Exit Function
		
ErrorHandler: 
		With Err 
			If UCase(.Source) = gstr_PROJECT_NAME Then .Source = "modLookUps.ReturnMonthFromWeekNo"
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
End Module
