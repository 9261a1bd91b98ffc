' Loads reference collections such as banks, pay frequencies, companies, departments and printers
' through one shared clsQTACBL object. It then turns incoming text such as codes, names and staff
' numbers into primary keys by scanning those collections in order. A caller typically fills a
' collection once with a Select function and then passes it to the matching Identify function for
' each value. The Identify functions start their ByRef key at -1, then keep that value, fall back
' to the collection's first item, or ask the data object for a key or a new record. Further
' functions map pay codes to text and pay periods to dates.
Option Strict Off
Option Explicit On

Module modLookUps
	
	'NAME:              modLookups
	'DESCRIPTION:
	'Code to manage the lookup values
	Const mstr_MODULE_NAME As String = "modLookUps"
	
	''' <summary>
	''' Every PROC_ERR handler except the two section ones compares the uppercased Err.Source with
	''' this value. The constant is already upper case, so a source equal to it in any letter case
	''' triggers the relabelling.
	''' </summary>
	Const gstr_PROJECT_NAME As String = "TALMEVIK1415BL"
	
''' <summary>
''' Single clsQTACBL instance, created when the module is first used and shared by all the functions
''' below that reach the data layer.
''' </summary>
Private gobjRALTAVO As New clsQTACBL

''' <summary>
''' Fills the bank collection through the shared object's lookup loader, and the return value is
''' that loader's result. Both Boolean flags are passed as False here.
''' SelectLUPensionSchemeTypeRecords is the only function in this module that sets either one.
''' </summary>
Public Function SelectLUBankRecords(ByRef rcolLUBanks As clsLUBanks) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUBanks Is Nothing Then
		' Because the parameter is ByRef, a caller that passes Nothing gets this new collection
		' back in its own variable. An existing collection is handed on as it is, not replaced.
		rcolLUBanks = New clsLUBanks
	End If
	
	SelectLUBankRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUBank", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUBanks, False, False)
	
	Exit Function
	
PROC_ERR: 
	' Rethrows every error with its original number and description. Source is replaced by the
	' module and function name only when it still equals the project constant. That way the first
	' handler of this shape to catch an error stamps its location, and outer handlers, seeing a
	' source that no longer matches, pass it up unchanged.
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUBankRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads pay frequencies with the same null guard and lookup call as the bank load; the collection
''' is what IdentifyLUPayFrequencyRecord searches.
''' </summary>
Public Function SelectLUPayFrequencyRecords(ByRef rcolLUPayFrequencys As clsLUPayFrequencys) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUPayFrequencys Is Nothing Then
		rcolLUPayFrequencys = New clsLUPayFrequencys
	End If
	
	SelectLUPayFrequencyRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUPayFrequencys, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUPayFrequencyRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Bank accounts are read with the general entity loader rather than the lookup one, passing
''' Nothing as the fourth argument and an ascending sort order. The company, department, division,
''' location, report, contact, printer and section loads below use the same call.
''' </summary>
Public Function SelectBankAccountRecords(ByRef rcolBankAccounts As clsBankAccounts) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolBankAccounts Is Nothing Then
		rcolBankAccounts = New clsBankAccounts
	End If
	
	SelectBankAccountRecords = gobjRALTAVO.TorteTecSelectEntities("BankAccount", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolBankAccounts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectBankAccountRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Fills the collection with the employee bank accounts the data object returns for one company
''' key, instead of every account. The key is passed through as given.
''' </summary>
Public Function SelectBankAccountforCompanyRecords(ByRef rcolBankAccounts As clsBankAccounts, ByVal vlngPKCompany As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolBankAccounts Is Nothing Then
		rcolBankAccounts = New clsBankAccounts
	End If
	
	SelectBankAccountforCompanyRecords = gobjRALTAVO.TorteTecSelectEmployeeBankAccountsForCompany(vlngPKCompany, rcolBankAccounts)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelecBankAccountforCompanyRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Payment methods load through the lookup loader with both flags False;
''' IdentifyLUPaymentMethodRecord searches the result.
''' </summary>
Public Function SelectLUPaymentMethodRecords(ByRef rcolLUPaymentMethods As clsLUPaymentMethods) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUPaymentMethods Is Nothing Then
		rcolLUPaymentMethods = New clsLUPaymentMethods
	End If
	
	SelectLUPaymentMethodRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUPaymentMethods, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUPaymentMethodRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Payroll statuses. IdentifyEmployeeRecordByStaffNo calls this itself on every staff lookup so
''' that it can find the key of the status named Left.
''' </summary>
Public Function SelectLUPayrollStatusRecords(ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUPayrollStatuss Is Nothing Then
		rcolLUPayrollStatuss = New clsLUPayrollStatuss
	End If
	
	SelectLUPayrollStatusRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPayrollStatus", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUPayrollStatuss, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUPayrollStatusRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Fills two collections from the same LUPensionSchemeType entity: the main one with flags True,
''' False and the additional one with flags False, True. Either argument may arrive as Nothing and
''' is created first, so both come back usable.
''' </summary>
Public Function SelectLUPensionSchemeTypeRecords(ByRef rcolLUPensionSchemeTypesMain As clsLUPensionSchemeTypes, ByRef rcolLUPensionSchemeTypesAdd As clsLUPensionSchemeTypes) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUPensionSchemeTypesMain Is Nothing Then
		rcolLUPensionSchemeTypesMain = New clsLUPensionSchemeTypes
	End If
	
	If rcolLUPensionSchemeTypesAdd Is Nothing Then
		rcolLUPensionSchemeTypesAdd = New clsLUPensionSchemeTypes
	End If
	
	SelectLUPensionSchemeTypeRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUPensionSchemeTypesMain, True, False)
	SelectLUPensionSchemeTypeRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPensionSchemeType", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUPensionSchemeTypesAdd, False, True) 
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUPensionSchemeTypeRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Tax years through the lookup loader; IdentifyLUTaxYearRecord searches the result.
''' </summary>
Public Function SelectLUTaxYearRecords(ByRef rcolLUTaxYears As clsLUTaxYears) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUTaxYears Is Nothing Then
		rcolLUTaxYears = New clsLUTaxYears
	End If
	
	SelectLUTaxYearRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUTaxYears, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUTaxYearRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Senders through the lookup loader; IdentifyLUSenderRecord searches the result.
''' </summary>
Public Function SelectLUSenderRecords(ByRef rcolLUSenders As clsLUSenders) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUSenders Is Nothing Then
		rcolLUSenders = New clsLUSenders
	End If
	
	SelectLUSenderRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUSender", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUSenders, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUSenderRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' BACS file formats through the lookup loader; IdentifyLUBACSFileFormat searches the result.
''' </summary>
Public Function SelectLUBACSFileFormatRecords(ByRef rcolLUBACSFileFormats As clsLUBACSFileFormats) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUBACSFileFormats Is Nothing Then
		rcolLUBACSFileFormats = New clsLUBACSFileFormats
	End If
	
	SelectLUBACSFileFormatRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUBACSFileFormat", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUBACSFileFormats, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUBACSFileFormatRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' VPDB names through the lookup loader; IdentifyLUVPDBNameRecord searches the result.
''' </summary>
Public Function SelectLUVPDBNameRecords(ByRef rcolLUVPDBNames As clsLUVPDBNames) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUVPDBNames Is Nothing Then
		rcolLUVPDBNames = New clsLUVPDBNames
	End If
	
	SelectLUVPDBNameRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUVPDBName", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUVPDBNames, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUVPDBNameRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Finds the general ledger key for a code by scanning the whole collection without stopping, so
''' when codes repeat the last matching entry wins. For example, codes A, B, A with keys 5, 6, 7
''' give 7 for A. The code is trimmed but compared case-sensitively.
''' </summary>
Public Function IdentifyGeneralLedgerRecord(ByVal vlngPKCompany As Integer, ByVal vstrGLCode As String, ByVal vcolGeneralLedgers As clsGeneralLedgers, ByRef rlngPKGeneralLedger As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rcolGeneralLedger As clsGeneralLedger
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	rlngPKGeneralLedger = -1
	mstrName = Trim(vstrGLCode)
	
	' A non-blank code is only looked up in the loaded collection. A miss leaves the key at -1 and
	' returns False.
	If mstrName <> "" Then
		For rlngCounter = 1 To vcolGeneralLedgers.Count Step 1
			rcolGeneralLedger = vcolGeneralLedgers.Item(rlngCounter)
			If rcolGeneralLedger.GLCode = mstrName Then
				rlngPKGeneralLedger = rcolGeneralLedger.PKGeneralLedger
				rblnAns = True
			End If
			rcolGeneralLedger = Nothing
		Next rlngCounter
	Else
		'# new routine to add selectprimarykey code
		For rlngCounter = 1 To vcolGeneralLedgers.Count Step 1
			rcolGeneralLedger = vcolGeneralLedgers.Item(rlngCounter)
			If rcolGeneralLedger.GLCode = mstrName Then
				rlngPKGeneralLedger = rcolGeneralLedger.PKGeneralLedger
				rblnAns = True
			End If
			rcolGeneralLedger = Nothing
		Next rlngCounter
		' With a blank code and no blank-coded ledger in the collection, the data object is asked
		' for the company's key via TorteTecSelectPrimaryKeyNone. The function's result still
		' comes from the scan alone, so it stays False even when this call supplies a key. A
		' caller that needs the key must test it against -1 rather than the Boolean.
		If rlngPKGeneralLedger = -1 Then
			gobjRALTAVO.TorteTecSelectPrimaryKeyNone("GeneralLedger", vlngPKCompany, rlngPKGeneralLedger)
		End If
	End If
	IdentifyGeneralLedgerRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyGeneralLedgerRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Resolves a pay frequency name without trimming. Items are checked in collection order, and the
''' first one that matches either the whole name (ignoring case) or just its first letter is taken.
''' Example: with Weekly, 2-Weekly, 4-Weekly and Monthly loaded, "4 week" fails every whole-name
''' test but shares the first character 4 with 4-Weekly, so that key is returned with True. "Month"
''' reaches Monthly the same way.
''' </summary>
Public Function IdentifyLUPayFrequencyRecord(ByVal vstrPayFrequency As String, ByVal vcolLUPayFrequencys As clsLUPayFrequencys, ByRef rlngPKLUPayFrequency As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUPayFrequency As clsLUPayFrequency
	rlngPKLUPayFrequency = -1
	mstrName = vstrPayFrequency
	For rlngCounter = 1 To vcolLUPayFrequencys.Count Step 1
		rcolLUPayFrequency = vcolLUPayFrequencys.Item(rlngCounter)
		If UCase(rcolLUPayFrequency.PayFrequency) = UCase(mstrName) Then
			rlngPKLUPayFrequency = rcolLUPayFrequency.PKLUPayFrequency
			rblnAns = True
			Exit For
		ElseIf Left(UCase(rcolLUPayFrequency.PayFrequency), 1) = Left(UCase(mstrName), 1) Then 
			rlngPKLUPayFrequency = rcolLUPayFrequency.PKLUPayFrequency
			rblnAns = True
			Exit For
		End If
		rcolLUPayFrequency = Nothing
	Next rlngCounter
	' A miss gives the key of the first item in the collection together with False, so the
	' collection must hold at least one item for this fallback.
	If rlngPKLUPayFrequency = -1 Then
		rlngPKLUPayFrequency = vcolLUPayFrequencys.Item(1).PKLUPayFrequency
		rblnAns = False
	End If
	IdentifyLUPayFrequencyRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUPayFrequencyRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Case-insensitive exact match on the status name, with no trimming; the first match wins.
''' </summary>
Public Function IdentifyLUPayrollStatusRecord(ByVal vstrPayrollStatus As String, ByVal vcolLUPayrollStatuss As clsLUPayrollStatuss, ByRef rlngPKLUPayrollStatus As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim rcolLUPayrollStatus As clsLUPayrollStatus
	rlngPKLUPayrollStatus = -1
	
	For rlngCounter = 1 To vcolLUPayrollStatuss.Count Step 1
		rcolLUPayrollStatus = vcolLUPayrollStatuss.Item(rlngCounter)
		If UCase(rcolLUPayrollStatus.PayrollStatus) = UCase(vstrPayrollStatus) Then
			rlngPKLUPayrollStatus = rcolLUPayrollStatus.PKLUPayrollStatus
			rblnAns = True
			Exit For
		End If
		rcolLUPayrollStatus = Nothing
	Next rlngCounter
	' Same fallback as the pay frequency lookup. For the Left search in
	' IdentifyEmployeeRecordByStaffNo, this means that without a status named Left, every employee
	' whose status equals the first status's key is treated as a leaver.
	If rlngPKLUPayrollStatus = -1 Then
		rlngPKLUPayrollStatus = vcolLUPayrollStatuss.Item(1).PKLUPayrollStatus
		rblnAns = False
	End If
	IdentifyLUPayrollStatusRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUPayrollStatusRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' The tax year text is trimmed and compared case-sensitively, stopping at the first match. A miss
''' falls back to the first item's key with False.
''' </summary>
Public Function IdentifyLUTaxYearRecord(ByVal vstrUdtTaxYear As String, ByVal vcolLUTaxYears As clsLUTaxYears, ByRef rlngPKLUTaxYear As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUTaxYear As clsLUTaxYear
	rlngPKLUTaxYear = -1
	mstrName = Trim(vstrUdtTaxYear)
	For rlngCounter = 1 To vcolLUTaxYears.Count Step 1
		rcolLUTaxYear = vcolLUTaxYears.Item(rlngCounter)
		If rcolLUTaxYear.TaxYear = mstrName Then
			rlngPKLUTaxYear = rcolLUTaxYear.PKLUTaxYear
			rblnAns = True
			Exit For
		End If
		rcolLUTaxYear = Nothing
	Next rlngCounter
	If rlngPKLUTaxYear = -1 Then
		rlngPKLUTaxYear = vcolLUTaxYears.Item(1).PKLUTaxYear
		rblnAns = False
	End If
	IdentifyLUTaxYearRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUTaxYearRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Trims the name and compares it case-sensitively with each VPDBName, stopping at the first match.
''' </summary>
Public Function IdentifyLUVPDBNameRecord(ByVal vstrUdtVPDBName As String, ByVal vcolLUVPDBNames As clsLUVPDBNames, ByRef rlngPKLUVPDBName As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUVPDBName As clsLUVPDBName
	rlngPKLUVPDBName = -1
	mstrName = Trim(vstrUdtVPDBName)
	For rlngCounter = 1 To vcolLUVPDBNames.Count Step 1
		rcolLUVPDBName = vcolLUVPDBNames.Item(rlngCounter)
		If rcolLUVPDBName.VPDBName = mstrName Then
			rlngPKLUVPDBName = rcolLUVPDBName.PKLUVPDBName
			rblnAns = True
			Exit For
		End If
		rcolLUVPDBName = Nothing
	Next rlngCounter
	If rlngPKLUVPDBName = -1 Then
		rblnAns = True
	End If
	IdentifyLUVPDBNameRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUVPDBNameRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads companies in ascending order through the general entity loader; the two company Identify
''' functions below search the result.
''' </summary>
Public Function SelectCompanyRecords(ByRef rcolCompanys As clsCompanys) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolCompanys Is Nothing Then
		rcolCompanys = New clsCompanys
	End If
	
	SelectCompanyRecords = gobjRALTAVO.TorteTecSelectEntities("Company", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolCompanys, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectCompanyRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Matches a company reference ignoring case after trimming the input. The stored reference is not
''' trimmed, so a stored value with trailing spaces cannot equal any input.
''' </summary>
Public Function IdentifyCompanyRecordByVPCompanyRef(ByVal vstrVPCompanyRef As String, ByVal vcolCompanys As clsCompanys, ByRef rlngPKCompanyId As Integer) As Boolean
	Dim rcolCompany As clsCompany
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	rlngPKCompanyId = -1
	mstrName = Trim(vstrVPCompanyRef)
	For rlngCounter = 1 To vcolCompanys.Count Step 1
		rcolCompany = vcolCompanys.Item(rlngCounter)
		If UCase(rcolCompany.VPCompanyRef) = UCase(mstrName) Then
			rlngPKCompanyId = rcolCompany.PKCompany
			rblnAns = True
			Exit For
		End If
		rcolCompany = Nothing
	Next rlngCounter
	If rlngPKCompanyId = -1 Then
		rblnAns = True
	End If
	IdentifyCompanyRecordByVPCompanyRef = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyCompanyRecordByVPCompanyRef"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function
	
''' <summary>
''' Loads every department for all companies. IdentifyDepartmentRecord's company filter is what
''' separates them when a company key is given.
''' </summary>
Public Function SelectDepartmentRecords(ByRef rcolDepartments As clsDepartments) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolDepartments Is Nothing Then
		rcolDepartments = New clsDepartments
	End If
	
	SelectDepartmentRecords = gobjRALTAVO.TorteTecSelectEntities("Department", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolDepartments, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectDepartmentRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads only the departments the data object returns for one company key.
''' </summary>
Public Function SelectDepartmentRecordsByCompany(ByRef rcolDepartments As clsDepartments, ByVal vlngPKCompany As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolDepartments Is Nothing Then
		rcolDepartments = New clsDepartments
	End If
	
	SelectDepartmentRecordsByCompany = gobjRALTAVO.TorteTecSelectDepartmentsForCompany(vlngPKCompany, rcolDepartments)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectDepartmentRecordsByCompany"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Resolves a department name, trimmed and compared ignoring case, to its key. A company key of 0,
''' the default, searches departments of every company. Any other value also requires the
''' department's FKCompany to equal it, so two companies can share a name.
''' </summary>
Public Function IdentifyDepartmentRecord(ByVal vstrDepartment As String, ByVal vcolDepartments As clsDepartments, ByRef rlngFKDepartment As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
	Dim rcolDepartment As clsDepartment
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	
	On Error GoTo PROC_ERR
	
	rblnAns = False
	
	rlngFKDepartment = -1
	mstrName = Trim(vstrDepartment)
	
	If vlngFKCompany = 0 Then
		For rlngCounter = 1 To vcolDepartments.Count Step 1
			rcolDepartment = vcolDepartments.Item(rlngCounter)
			If UCase(rcolDepartment.DepartmentName) = UCase(mstrName) Then
				rlngFKDepartment = rcolDepartment.PKDepartment
				rblnAns = True
				Exit For
			End If
			rcolDepartment = Nothing
		Next rlngCounter
	Else
		For rlngCounter = 1 To vcolDepartments.Count Step 1
			rcolDepartment = vcolDepartments.Item(rlngCounter)
			If UCase(rcolDepartment.DepartmentName) = UCase(mstrName) And rcolDepartment.FKCompany = vlngFKCompany Then
				rlngFKDepartment = rcolDepartment.PKDepartment
				rblnAns = True
				Exit For
			End If
			rcolDepartment = Nothing
		Next rlngCounter
		' Only in the company branch and only after a miss, a blank name, or one containing NONE
		' anywhere in any case, asks the data object for the company's key through
		' TorteTecSelectPrimaryKeyNone. That call's result becomes the return value. For example
		' "None", "n/a - none" and "Nonexec" all qualify, while an unknown "Head Office" returns
		' -1 and False.
		If rlngFKDepartment = -1 And (mstrName = "" Or InStr(1, UCase(mstrName), "NONE") > 0) Then 
			'# new routine to add selectprimarykey code
			'# if not found then add - probably only works for the none option.
			rblnAns = gobjRALTAVO.TorteTecSelectPrimaryKeyNone("Department", vlngFKCompany, rlngFKDepartment)
		End If
	End If
	IdentifyDepartmentRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyDepartmentRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Unlike the department lookup, the company key is always compared here and there is no fallback,
''' so a miss returns -1 and False. Matching is by trimmed description, ignoring case, and the first
''' match wins.
''' </summary>
Public Function IdentifyAdditionDeduction(ByVal vstrDescription As String, ByVal vcolAdditionDeductions As clsAdditionDeductions, ByRef rlngFKAdditionDeduction As Integer, ByVal vlngFKCompany As Integer) As Boolean
	Dim rcolAdditionDeduction As clsAdditionDeduction
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	
	On Error GoTo PROC_ERR
	
	rblnAns = False
	
	rlngFKAdditionDeduction = -1
	mstrName = Trim(vstrDescription)
	
	For rlngCounter = 1 To vcolAdditionDeductions.Count Step 1
		rcolAdditionDeduction = vcolAdditionDeductions.Item(rlngCounter)
		If UCase(rcolAdditionDeduction.Description) = UCase(mstrName) And rcolAdditionDeduction.FKCompany = vlngFKCompany Then
			rlngFKAdditionDeduction = rcolAdditionDeduction.PKAdditionDeduction
			rblnAns = True
			Exit For
		End If
		rcolAdditionDeduction = Nothing
	Next rlngCounter
	IdentifyAdditionDeduction = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyAdditionDeduction"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads divisions for all companies through the general entity loader.
''' </summary>
Public Function SelectDivisionRecords(ByRef rcolDivisions As clsDivisions) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolDivisions Is Nothing Then
		rcolDivisions = New clsDivisions
	End If
	
	SelectDivisionRecords = gobjRALTAVO.TorteTecSelectEntities("Division", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolDivisions, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectDivisionRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads only the divisions the data object returns for one company key.
''' </summary>
Public Function SelectDivisionRecordsforCompany(ByRef rcolDivisions As clsDivisions, ByVal vlngFKCompany As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolDivisions Is Nothing Then
		rcolDivisions = New clsDivisions
	End If
	
	SelectDivisionRecordsforCompany = gobjRALTAVO.TorteTecSelectDivisionsForCompany(vlngFKCompany, rcolDivisions)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectDivisionRecordsforCompany"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads locations for all companies through the general entity loader.
''' </summary>
Public Function SelectLocationRecords(ByRef rcolLocations As clsLocations) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLocations Is Nothing Then
		rcolLocations = New clsLocations
	End If
	
	SelectLocationRecords = gobjRALTAVO.TorteTecSelectEntities("Location", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLocations, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLocationRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function
''' <summary>
''' Loads only the locations the data object returns for one company key.
''' </summary>
Public Function SelectLocationRecordsforCompany(ByRef rcolLocations As clsLocations, ByVal vlngPKCompany As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLocations Is Nothing Then
		rcolLocations = New clsLocations
	End If
	
	SelectLocationRecordsforCompany = gobjRALTAVO.TorteTecSelectLocationsForCompany(vlngPKCompany, rcolLocations)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLocationRecordsforCompany"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Matches a sort code, trimmed and ignoring case, and stops at the first hit. rblnNoneValue is
''' only ever set to True, when the matched bank's own sort code is blank. On a non-blank match or a
''' miss it keeps whatever the caller passed in, so it must be cleared before the call to mean
''' anything.
''' </summary>
Public Function IdentifyLuBankRecord(ByVal vstrBankSortCode As String, ByVal vcolLuBanks As clsLUBanks, ByRef rlngFKLuBank As Integer, ByRef rblnNoneValue As Boolean) As Boolean
	Dim rcolLuBank As clsLUBank
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	rblnAns = False
	
	rlngFKLuBank = -1
	mstrName = Trim(vstrBankSortCode)
	
	For rlngCounter = 1 To vcolLuBanks.Count Step 1
		rcolLuBank = vcolLuBanks.Item(rlngCounter)
		If UCase(rcolLuBank.BankSortCode) = UCase(mstrName) Then
			rlngFKLuBank = rcolLuBank.PKLUBank
			If rcolLuBank.BankSortCode = "" Then
				rblnNoneValue = True
			End If
			rblnAns = True
			Exit For
		End If
		rcolLuBank = Nothing
	Next rlngCounter
	IdentifyLuBankRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLuBankRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Same rules as IdentifyDepartmentRecord, applied to division names. A company key of 0 ignores
''' the company, and any other key must match FKCompany as well.
''' </summary>
Public Function IdentifyDivisionRecord(ByVal vstrDivision As String, ByVal vcoldivisions As clsDivisions, ByRef rlngFKdivision As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
	Dim rcolDivision As clsDivision
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	
	On Error GoTo PROC_ERR
	
	rblnAns = False
	
	rlngFKdivision = -1
	mstrName = Trim(vstrDivision)
	
	If vlngFKCompany = 0 Then
		For rlngCounter = 1 To vcoldivisions.Count Step 1
			rcolDivision = vcoldivisions.Item(rlngCounter)
			If UCase(rcolDivision.DivisionName) = UCase(mstrName) Then
				rlngFKdivision = rcolDivision.PKDivision
				rblnAns = True
				Exit For
			End If
			rcolDivision = Nothing
		Next rlngCounter
	Else
		For rlngCounter = 1 To vcoldivisions.Count Step 1
			rcolDivision = vcoldivisions.Item(rlngCounter)
			If UCase(rcolDivision.DivisionName) = UCase(mstrName) And rcolDivision.FKCompany = vlngFKCompany Then
				rlngFKdivision = rcolDivision.PKDivision
				rblnAns = True
				Exit For
			End If
			rcolDivision = Nothing
		Next rlngCounter
		' As for departments, a blank or NONE-containing name that is not found asks for the
		' company's Division key, and the result of that call is returned.
		If rlngFKdivision = -1 And (mstrName = "" Or InStr(1, UCase(mstrName), "NONE") > 0) Then 
			'# new routine to add selectprimarykey code
			'if not found then add - probably only works for the none option.
			rblnAns = gobjRALTAVO.TorteTecSelectPrimaryKeyNone("Division", vlngFKCompany, rlngFKdivision)
		End If
	End If
	IdentifyDivisionRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyDivisionRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Same rules as IdentifyDepartmentRecord, applied to location names and the Location entity.
''' </summary>
Public Function IdentifyLocationRecord(ByVal vstrLocation As String, ByVal vcolLocations As clsLocations, ByRef rlngFKLocation As Integer, Optional ByVal vlngFKCompany As Integer = 0) As Boolean
	Dim rcolLocation As clsLocation
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	
	On Error GoTo PROC_ERR
	
	rblnAns = False
	
	rlngFKLocation = -1
	mstrName = Trim(vstrLocation)
	
	If vlngFKCompany = 0 Then
		For rlngCounter = 1 To vcolLocations.Count Step 1
			rcolLocation = vcolLocations.Item(rlngCounter)
			If UCase(rcolLocation.LocationName) = UCase(mstrName) Then
				rlngFKLocation = rcolLocation.PKLocation
				rblnAns = True
				Exit For
			End If
			rcolLocation = Nothing
		Next rlngCounter
	Else
		For rlngCounter = 1 To vcolLocations.Count Step 1
			rcolLocation = vcolLocations.Item(rlngCounter)
			If UCase(rcolLocation.LocationName) = UCase(mstrName) And rcolLocation.FKCompany = vlngFKCompany Then
				rlngFKLocation = rcolLocation.PKLocation
				rblnAns = True
				Exit For
			End If
			rcolLocation = Nothing
		Next rlngCounter
		' A blank or NONE-containing location name that is not found for the company gets its key
		' from TorteTecSelectPrimaryKeyNone, whose result is returned.
		If rlngFKLocation = -1 And (mstrName = "" Or InStr(1, UCase(mstrName), "NONE") > 0) Then 
			'# new routine to add selectprimarykey code
			'if not found then add - probably only works for the none option.
			rblnAns = gobjRALTAVO.TorteTecSelectPrimaryKeyNone("Location", vlngFKCompany, rlngFKLocation)
		End If
	End If
	IdentifyLocationRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLocationRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Reads the bank account with the given key and, when its FKLUBank differs from the value passed,
''' sets it and writes the record back, returning the update's result. When the load fails or the
''' key already matches, nothing is written and the function returns False. So False does not by
''' itself mean an error; errors are rethrown by the handler.
''' </summary>
Public Function CheckFKLUBank(ByVal vlngFKLUBank As Integer, ByVal vlngPKBankAccount As Integer) As Boolean
	On Error GoTo PROC_ERR
	
	' A fresh collection on each call. TorteTecSelectEntity fills it, and Item(1) is taken as the
	' account that was read.
	Dim rcolBankAccounts As New clsBankAccounts
	
	If gobjRALTAVO.TorteTecSelectEntity("BankAccount", vlngPKBankAccount, rcolBankAccounts) Then
		If rcolBankAccounts.Item(1).FKLUBank <> vlngFKLUBank Then
			rcolBankAccounts.Item(1).FKLUBank = vlngFKLUBank
			CheckFKLUBank = gobjRALTAVO.TorteTecUpdateEntity("BankAccount", rcolBankAccounts.Item(1))
		End If
	End If
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.CheckFKLUBank"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' A blank or all-space account number skips the search and returns -1 and False. Otherwise the
''' trimmed number is compared case-sensitively, the first match wins, and there is no fallback.
''' </summary>
Public Function IdentifyBankAccountRecord(ByVal vstrBankAcNo As String, ByVal vcolBankAccounts As clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolBankAccount As clsBankAccount
	rlngPKBankAccount = -1
	mstrName = Trim(vstrBankAcNo)
	If mstrName <> "" Then
		For rlngCounter = 1 To vcolBankAccounts.Count Step 1
			rcolBankAccount = vcolBankAccounts.Item(rlngCounter)
			If rcolBankAccount.BankAccountNo = mstrName Then
				rlngPKBankAccount = rcolBankAccount.PKBankAccount
				rblnAns = True
				Exit For
			End If
			rcolBankAccount = Nothing
		Next rlngCounter
	End If
	IdentifyBankAccountRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyBankAccountRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Returns the key of the first account whose Blank flag is set, or -1 and False when none is set;
''' no text is compared.
''' </summary>
Public Function IdentifyBlankBankAccountRecord(ByVal vcolBankAccounts As clsBankAccounts, ByRef rlngPKBankAccount As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim rcolBankAccount As clsBankAccount
	rlngPKBankAccount = -1
	For rlngCounter = 1 To vcolBankAccounts.Count Step 1
		rcolBankAccount = vcolBankAccounts.Item(rlngCounter)
		If rcolBankAccount.Blank Then
			rlngPKBankAccount = rcolBankAccount.PKBankAccount
			rblnAns = True
			Exit For
		End If
		rcolBankAccount = Nothing
	Next rlngCounter
	IdentifyBlankBankAccountRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyBlankBankAccountRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Payment method names are trimmed and compared case-sensitively, so "bacs" would not match a
''' stored "BACS". A miss falls back to the first item's key with False.
''' </summary>
Public Function IdentifyLUPaymentMethodRecord(ByVal vstrPaymentMethod As String, ByVal vcolLUPaymentMethods As clsLUPaymentMethods, ByRef rlngPKLUPaymentMethod As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUPaymentMethod As clsLUPaymentMethod
	rlngPKLUPaymentMethod = -1
	mstrName = Trim(vstrPaymentMethod)
	For rlngCounter = 1 To vcolLUPaymentMethods.Count Step 1
		rcolLUPaymentMethod = vcolLUPaymentMethods.Item(rlngCounter)
		If rcolLUPaymentMethod.PaymentMethod = mstrName Then
			rlngPKLUPaymentMethod = rcolLUPaymentMethod.PKLUPaymentMethod
			rblnAns = True
			Exit For
		End If
		rcolLUPaymentMethod = Nothing
	Next rlngCounter
	If rlngPKLUPaymentMethod = -1 Then
		rlngPKLUPaymentMethod = vcolLUPaymentMethods.Item(1).PKLUPaymentMethod
		rblnAns = False
	End If
	IdentifyLUPaymentMethodRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUPaymentMethodRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Trimmed, case-sensitive match on the format name, stopping at the first hit. A miss returns the
''' first format's key with False.
''' </summary>
Public Function IdentifyLUBACSFileFormat(ByVal vstrBACSFileFormat As String, ByVal vcolLUBACSFileFormats As clsLUBACSFileFormats, ByRef rlngPKLUBACSFileFormat As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUBACSFileFormat As clsLUBACSFileFormat
	rlngPKLUBACSFileFormat = -1
	mstrName = Trim(vstrBACSFileFormat)
	For rlngCounter = 1 To vcolLUBACSFileFormats.Count Step 1
		rcolLUBACSFileFormat = vcolLUBACSFileFormats.Item(rlngCounter)
		If rcolLUBACSFileFormat.BACSFileFormat = mstrName Then
			rlngPKLUBACSFileFormat = rcolLUBACSFileFormat.PKLUBACSFileFormat
			rblnAns = True
			Exit For
		End If
		rcolLUBACSFileFormat = Nothing
	Next rlngCounter
	If rlngPKLUBACSFileFormat = -1 Then
		rlngPKLUBACSFileFormat = vcolLUBACSFileFormats.Item(1).PKLUBACSFileFormat
		rblnAns = False
	End If
	IdentifyLUBACSFileFormat = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUBACSFileFormat"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Both sides are lowercased, so the trimmed sender name matches regardless of case. A miss returns
''' the first sender's key with False.
''' </summary>
Public Function IdentifyLUSenderRecord(ByVal vstrSender As String, ByVal vcolLUSenders As clsLUSenders, ByRef rlngPKLUSender As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUSender As clsLUSender
	rlngPKLUSender = -1
	mstrName = Trim(vstrSender)
	For rlngCounter = 1 To vcolLUSenders.Count Step 1
		rcolLUSender = vcolLUSenders.Item(rlngCounter)
		If LCase(rcolLUSender.Sender) = LCase(mstrName) Then
			rlngPKLUSender = rcolLUSender.PKLUSender
			rblnAns = True
			Exit For
		End If
		rcolLUSender = Nothing
	Next rlngCounter
	If rlngPKLUSender = -1 Then
		rlngPKLUSender = vcolLUSenders.Item(1).PKLUSender
		rblnAns = False
	End If
	IdentifyLUSenderRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUSenderRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads titles through the lookup loader with both flags False.
''' </summary>
Public Function SelectTargetLUTitleRecords(ByRef rcolLUTitles As clsLUTitles) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolLUTitles Is Nothing Then
		rcolLUTitles = New clsLUTitles
	End If
	
	SelectTargetLUTitleRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUTitles, False, False)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectTargetLUTitleRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Unlike most loaders here it has no Nothing guard, so the caller's collection reference is passed
''' to TorteTecSelectEntities exactly as received.
''' </summary>
Public Function SelectGLRecords(ByRef rcolGeneralLedgers As clsGeneralLedgers) As Boolean
	
	On Error GoTo PROC_ERR
	
	With gobjRALTAVO
		SelectGLRecords = .TorteTecSelectEntities("GeneralLedger", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolGeneralLedgers, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	End With
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectGLRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Matches the trimmed description exactly and case-sensitively against whichever pension scheme
''' type collection is passed, main or additional. A miss falls back to the first item with False.
''' </summary>
Public Function IdentifyLUPensionSchemeRecord(ByVal vstrDescription As String, ByVal vcolLUPensionSchemes As clsLUPensionSchemeTypes, ByRef rlngPKLUPensionScheme As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolLUPensionSchemeType As clsLUPensionSchemeType
	rlngPKLUPensionScheme = -1
	mstrName = Trim(vstrDescription)
	For rlngCounter = 1 To vcolLUPensionSchemes.Count Step 1
		rcolLUPensionSchemeType = vcolLUPensionSchemes.Item(rlngCounter)
		If rcolLUPensionSchemeType.Description = mstrName Then
			rlngPKLUPensionScheme = rcolLUPensionSchemeType.PKLUPensionSchemeType
			rblnAns = True
			Exit For
		End If
		rcolLUPensionSchemeType = Nothing
	Next rlngCounter
	If rlngPKLUPensionScheme = -1 Then
		rlngPKLUPensionScheme = vcolLUPensionSchemes.Item(1).PKLUPensionSchemeType
		rblnAns = False
	End If
	IdentifyLUPensionSchemeRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUPensionSchemeRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' AEO descriptions are compared ignoring case but without trimming. A miss falls back to the first
''' item's key with False.
''' </summary>
Public Function IdentifyLUAEORecord(ByVal vstrAEO As String, ByVal vcolLUAEOs As clsLUAEOs, ByRef rlngPKLUAEO As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim rcolLUAEO As clsLUAEO
	rlngPKLUAEO = -1
	
	For rlngCounter = 1 To vcolLUAEOs.Count Step 1
		rcolLUAEO = vcolLUAEOs.Item(rlngCounter)
		If UCase(rcolLUAEO.Description) = UCase(vstrAEO) Then
			rlngPKLUAEO = rcolLUAEO.PKLUAEO
			rblnAns = True
			Exit For
		End If
		rcolLUAEO = Nothing
	Next rlngCounter
	If rlngPKLUAEO = -1 Then
		rlngPKLUAEO = vcolLUAEOs.Item(1).PKLUAEO
		rblnAns = False
	End If
	IdentifyLUAEORecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyLUAEORecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads AEO entries through the general entity loader rather than the lookup one, again with no
''' Nothing guard on the collection.
''' </summary>
Public Function SelectLUAEORecords(ByRef rcolLUAEOs As clsLUAEOs) As Boolean
	
	On Error GoTo PROC_ERR
	
	With gobjRALTAVO
		SelectLUAEORecords = .TorteTecSelectEntities("LUAEO", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolLUAEOs, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	End With
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectLUAEORecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Device names are trimmed on the input side and compared ignoring case. A miss leaves -1 and
''' False, with no fallback.
''' </summary>
Public Function IdentifyPrinterRecord(ByVal vstrPrinter As String, ByVal vcolPrinters As clsPrinters, ByRef rlngFKPrinter As Integer) As Boolean
	Dim rcolPrinter As clsPrinter
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	
	On Error GoTo PROC_ERR
	
	rblnAns = False
	
	rlngFKPrinter = -1
	mstrName = Trim(vstrPrinter)
	
	For rlngCounter = 1 To vcolPrinters.Count Step 1
		rcolPrinter = vcolPrinters.Item(rlngCounter)
		If UCase(rcolPrinter.DeviceName) = UCase(mstrName) Then
			rlngFKPrinter = rcolPrinter.PKPrinter
			rblnAns = True
			Exit For
		End If
		rcolPrinter = Nothing
	Next rlngCounter
	IdentifyPrinterRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyPrinterRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads printers in ascending order for IdentifyPrinterRecord.
''' </summary>
Public Function SelectPrinterRecords(ByRef rcolPrinters As clsPrinters) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolPrinters Is Nothing Then
		rcolPrinters = New clsPrinters
	End If
	
	SelectPrinterRecords = gobjRALTAVO.TorteTecSelectEntities("Printer", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolPrinters, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectPrinterRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' The integer id is turned into text by UCase, a conversion Option Strict Off allows, and compared
''' with the uppercased ReportNumber. So 7 matches "7" but not a stored "07". The first match wins,
''' and a miss leaves -1.
''' </summary>
Public Function IdentifyReportRecord(ByVal vlngReportId As Integer, ByVal vcolReports As clsReports, ByRef rlngFKReport As Integer) As Boolean
	Dim rcolReport As clsReport
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	
	On Error GoTo PROC_ERR
	
	rblnAns = False
	
	rlngFKReport = -1
	
	For rlngCounter = 1 To vcolReports.Count Step 1
		rcolReport = vcolReports.Item(rlngCounter)
		If UCase(rcolReport.ReportNumber) = UCase(vlngReportId) Then
			rlngFKReport = rcolReport.PKReport
			rblnAns = True
			Exit For
		End If
		rcolReport = Nothing
	Next rlngCounter
	IdentifyReportRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyReportRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads reports in ascending order for IdentifyReportRecord.
''' </summary>
Public Function SelectReportRecords(ByRef rcolReports As clsReports) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolReports Is Nothing Then
		rcolReports = New clsReports
	End If
	
	SelectReportRecords = gobjRALTAVO.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolReports, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectReportRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads contacts in ascending order through the general entity loader.
''' </summary>
Public Function SelectContactRecords(ByRef rcolContacts As clsContacts) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolContacts Is Nothing Then
		rcolContacts = New clsContacts
	End If
	
	SelectContactRecords = gobjRALTAVO.TorteTecSelectEntities("Contact", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolContacts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.SelectContactRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Finds an employee by staff number, allowing for numbers stored with extra leading zeros. The
''' result is True only for a matched employee who has not left. A matched leaver gives False with
''' rblnLeaver True and the employee's key still set, so a caller tells a leaver from no match by
''' the key.
''' </summary>
Public Function IdentifyEmployeeRecordByStaffNo(ByVal vstrStaffNO As String, ByVal vcolEmployeesForCompanys As clsEmployeesForCompanys, ByRef rlngFKEmployee As Integer, ByRef rblnLeaver As Boolean) As Boolean
	'rblnLeaver is declared as a ByRef parameter
	'so it can return a value.
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim mstrName As String
	Dim rcolEmployeesForCompany As clsEmployeesForCompany
	rblnAns = False
	rblnLeaver = False
	rlngFKEmployee = -1
	Dim rcolLUPayrollStatuss As New clsLUPayrollStatuss
	Dim rlngLeftType As Integer
	
	Dim mstrPadding As String
	mstrPadding = ""
	Dim rlngLen As Integer
	mstrName = Trim(vstrStaffNO)
	
	'Added to cope wi pre-zero-padded data imports
	Dim mstrlookupunpadded As String
	mstrlookupunpadded = Trim(vstrStaffNO)
	
	' Leading zeros are stripped from the trimmed input, while mstrlookupunpadded keeps the
	' trimmed form for a direct comparison. An input of only zeros ends as an empty string.
	While Len(mstrName) <> 0
		If Left(mstrName, 1) <> "0" Then
			Exit While
		End If
		mstrName = Right(mstrName, Len(mstrName) - 1)
	End While
	' The statuses are reloaded on every call just to find the key of the status named Left, which
	' the leaver test below compares against.
	SelectLUPayrollStatusRecords(rcolLUPayrollStatuss)
	IdentifyLUPayrollStatusRecord("Left", rcolLUPayrollStatuss, rlngLeftType)
	
	' Each pass adds one more leading zero, from the stripped length up to 14 characters. Example:
	' "0042" strips to "42", so the passes try 42, 042, 0042 and so on up to twelve zeros plus 42.
	' A stored "000042" is found on the fifth pass. Each pass also tries the trimmed input "0042"
	' itself. An input longer than 14 characters after stripping runs no pass and finds nothing.
	For rlngLen = Len(mstrName) To 14 Step 1
		For rlngCounter = 1 To vcolEmployeesForCompanys.Count Step 1
			rcolEmployeesForCompany = vcolEmployeesForCompanys.Item(rlngCounter)
			'Replaced the older routine which tested for an exact match with the longer test
			'staff numbers were stored on the database with leading zeros. To accommodate this, we test
			'what has been entered against what is on the database, padding with zeroes when comparing. If the
			'length of the staff no on the database < length of the staff no entered, we test the actual value.
			If UCase(rcolEmployeesForCompany.StaffNo) = mstrPadding & UCase(mstrName) Or UCase(rcolEmployeesForCompany.StaffNo) = mstrlookupunpadded Then
				' Leaver test: the matched employee's status is compared with the Left key found
				' above.
				If rcolEmployeesForCompany.FKLUPayrollStatus = rlngLeftType Then
					rblnLeaver = True
					rblnAns = False
					rlngFKEmployee = rcolEmployeesForCompany.PKEmployee
				Else
					rblnLeaver = False
					rlngFKEmployee = rcolEmployeesForCompany.PKEmployee
					rblnAns = True
				End If
				Exit For
			End If
			rcolEmployeesForCompany = Nothing
		Next rlngCounter
		' rblnLeaver is cleared on entry, so only a match made by this call ends the search.
		If rblnLeaver Or rblnAns Then Exit For
		mstrPadding = mstrPadding & "0"
	Next rlngLen
	
	If rlngFKEmployee = -1 Then
		rblnAns = False
	End If
	IdentifyEmployeeRecordByStaffNo = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyEmployeeRecordByStaffNo"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Client numbers are compared ignoring case but without trimming either side. The first match
''' wins, and a miss returns -1 and False.
''' </summary>
Public Function IdentifyCompanyRecordByClientNumber(ByVal vstrClientNumber As String, ByVal vcolCompanys As clsCompanys, ByRef rlngPKCompany As Integer) As Boolean
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim rcolCompany As clsCompany
	rblnAns = False
	rlngPKCompany = -1
	For rlngCounter = 1 To vcolCompanys.Count Step 1
		rcolCompany = vcolCompanys.Item(rlngCounter)
		If UCase(rcolCompany.ClientNumber) = UCase(vstrClientNumber) Then
			rlngPKCompany = rcolCompany.PKCompany
			rblnAns = True
			Exit For
		End If
		rcolCompany = Nothing
	Next rlngCounter
	
	If rlngPKCompany = -1 Then
		rblnAns = False
	End If
	IdentifyCompanyRecordByClientNumber = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.IdentifyCompanyRecordByClientNumber"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Maps a pay method enum value to display text. The return is set True first and cleared only by
''' Case Else, which also empties the text, so an unknown value gives an empty string and False.
''' </summary>
Public Function ReturnPayMethodFromEnum(ByRef rstrPayMethod As String, ByVal vlngPayMethod As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	ReturnPayMethodFromEnum = True
	
	Select Case vlngPayMethod
		Case QGpfPayMethodEnum.qgpayCash
			rstrPayMethod = "Cash"
		Case QGpfPayMethodEnum.qgpayCheque
			rstrPayMethod = "Cheque"
		Case QGpfPayMethodEnum.qgpayGiro
			rstrPayMethod = "Giro"
		Case QGpfPayMethodEnum.qgpayBOBs
			rstrPayMethod = "BOBS"
		Case QGpfPayMethodEnum.qgpayAutopay
			rstrPayMethod = "Autopay"
		Case QGpfPayMethodEnum.qgpayBACS
			rstrPayMethod = "BACS"
		Case QGpfPayMethodEnum.qgpayFaxpay
			rstrPayMethod = "Faxpay"
		Case QGpfPayMethodEnum.qgpayTelepay
			rstrPayMethod = "Telepay"
		Case QGpfPayMethodEnum.qgpayPayflow
			rstrPayMethod = "Pay Flow"
		Case QGpfPayMethodEnum.qgpayNA
			rstrPayMethod = "N/A"
		Case Else
			rstrPayMethod = ""
			ReturnPayMethodFromEnum = False
	End Select
	
	Exit Function
	
PROC_ERR: 
	
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.ReturnPayMethodFromEnum"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Maps a pay frequency enum value to upper-case names of the kind IdentifyLUPayFrequencyRecord
''' compares. For an unknown value it returns False and, unlike the pay method mapping, leaves
''' rstrPayFreq as the caller passed it.
''' </summary>
Public Function ReturnPayFreqFromEnum(ByRef rstrPayFreq As String, ByVal vlngPayFreq As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	ReturnPayFreqFromEnum = True
	
	Select Case vlngPayFreq
		Case QGpfPayFrequencyEnum.qgpaywW
			rstrPayFreq = "WEEKLY"
		Case QGpfPayFrequencyEnum.qgpay2w
			rstrPayFreq = "2-WEEKLY"
		Case QGpfPayFrequencyEnum.qgpay4w
			rstrPayFreq = "4-WEEKLY"
		Case QGpfPayFrequencyEnum.qgpaymM
			rstrPayFreq = "MONTHLY"
		Case QGpfPayFrequencyEnum.qgpayqQ
			rstrPayFreq = "QUARTERLY"
		Case QGpfPayFrequencyEnum.qgpayhH
			rstrPayFreq = "HALF-YEARLY"
		Case QGpfPayFrequencyEnum.qgpayaA
			rstrPayFreq = "ANNUAL"
		Case Else
			ReturnPayFreqFromEnum = False
	End Select
	
	Exit Function
	
PROC_ERR: 
	
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.ReturnPayFreqFromEnum"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Same names keyed by a one-character code. Matching is case-sensitive, so "w" falls to Case Else,
''' returns False and leaves the text unchanged.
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
	
	Exit Function
	
PROC_ERR: 
	
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.ReturnPayFreqFromLetter"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Finds a section by name, untrimmed and ignoring case; the first match wins.
''' </summary>
Public Function IdentifySectionRecord(ByVal vstrSection As String, ByVal vcolSections As clsSections, ByRef rlngFKSection As Integer) As Boolean
	
	On Error GoTo PROC_ERR
	
	Dim rblnAns As Boolean
	Dim rlngCounter As Integer
	Dim rcolSection As clsSection
	rblnAns = False
	rlngFKSection = -1
	For rlngCounter = 1 To vcolSections.Count Step 1
		rcolSection = vcolSections.Item(rlngCounter)
		If UCase(rcolSection.Section) = UCase(vstrSection) Then
			rlngFKSection = rcolSection.PKSection
			rblnAns = True
			Exit For
		End If
		rcolSection = Nothing
	Next rlngCounter
	' On a miss, a new Section is inserted with the given text as both Section and Description.
	' The insert fills rlngFKSection with the new key, and its result becomes the return value.
	' The new section is not added to vcolSections, so later calls see it only after
	' SelectSectionRecords reloads the collection.
	If rlngFKSection = -1 Then
		' -- if not found then add
		Dim rcolSectionNotUsed As New clsSection
		With rcolSectionNotUsed
			.Section = vstrSection
			.Description = vstrSection
		End With
		rblnAns = gobjRALTAVO.TorteTecInsertEntity("Section", rcolSectionNotUsed, rlngFKSection)
	End If
	IdentifySectionRecord = rblnAns
	
	Exit Function
	
PROC_ERR: 
	With Err
		' These two handlers compare Source with the application title, uppercased, instead of the
		' project constant.
		If UCase(.Source) = UCase(My.Application.Info.Title) Then
			.Source = "modLookUps.IdentifySectionRecord"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Loads sections in ascending order; IdentifySectionRecord searches the result and can add to the
''' underlying table.
''' </summary>
Public Function SelectSectionRecords(ByRef rcolSections As clsSections) As Boolean
	
	On Error GoTo PROC_ERR
	
	If rcolSections Is Nothing Then
		rcolSections = New clsSections
	End If
	
	SelectSectionRecords = gobjRALTAVO.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgrFieldSelectionOrderBy, rcolSections, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgAscending)
	
	Exit Function
	
PROC_ERR: 
	With Err
		If UCase(.Source) = UCase(My.Application.Info.Title) Then
			.Source = "modLookUps.SelectSectionRecords"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' The period table is chosen by the name held on the pay frequency record loaded by vlngFKPayFreq.
''' </summary>
Public Function ReturnEffectiveDate(ByVal vstrPayFrequency As String, ByVal vintPayPeriod As Integer, ByVal vlngFKPayFreq As Long, ByVal vlngFKCompany As Long) As Date
	' This routine returns the start date of the first period in the company's
	' period table for the given pay frequency that comes after the given pay period.
	
	On Error GoTo PROC_ERR
	
	Dim rcolCompanyWeeks As clsCompanyWeeks
	Dim rcolCompanyFourWeeks As clsCompanyFourWeeks
	Dim rcolCompanyTwoWeeks As clsCompanyTwoWeeks
	Dim rcolCompanyMonths As clsCompanyMonths
	Dim rcolLUPayFrequencys As clsLUPayFrequencys
	
	Dim rcolCurrentCompanyWeek As clsCompanyWeek
	Dim rcolCurrentCompanyFourWeek As clsCompanyFourWeek
	Dim rcolCurrentCompanyTwoWeek As clsCompanyTwoWeek
	Dim rcolCurrentCompanyMonth As clsCompanyMonth
	
	Dim rdtmEffectiveDate As Date
	Dim rlngTxMonth As Integer
	Dim mstrPayFreq As String = ""
	Dim rblnAns As Boolean
	rblnAns = False
	
	rcolLUPayFrequencys = New clsLUPayFrequencys
	
	' If the frequency record cannot be read, the name stays empty and the Select below falls to
	' Case Else, the monthly table. Quarterly, Half-Yearly and Annual use the monthly table too.
	If gobjRALTAVO.TorteTecSelectEntity("LUPayFrequency", vlngFKPayFreq, rcolLUPayFrequencys) Then
		mstrPayFreq = UCase(rcolLUPayFrequencys.Item(1).PayFrequency)
	End If
	
	' Period 0 is treated as period 1, so the search starts at the first period numbered 2 or
	' above.
	If vintPayPeriod = 0 Then
		vintPayPeriod = 1
	End If
	
	Select Case UCase(mstrPayFreq)
		Case "WEEKLY"
			rcolCompanyWeeks = New clsCompanyWeeks
			If gobjRALTAVO.TorteTecSelectCompanyWeeksForCompany(vlngFKCompany, rcolCompanyWeeks) Then
				' Periods are taken in the order the data object returns them, and the first with
				' a number above the given period supplies its start date. Example: period 10 in a
				' table numbered 1 to 53 gives week 11's start. When the given period is 53 and
				' the entry numbered 53 is reached first, the date is that week's start plus one
				' day.
				For Each rcolCurrentCompanyWeek In rcolCompanyWeeks.CollectionObj
					If rcolCurrentCompanyWeek.WeekNumber > vintPayPeriod Then
						rdtmEffectiveDate = rcolCurrentCompanyWeek.WeekStartDate
						Exit For
					ElseIf rcolCurrentCompanyWeek.WeekNumber = 53 And vintPayPeriod = 53 Then
						rdtmEffectiveDate = DateAdd(DateInterval.Day, 1, rcolCurrentCompanyWeek.WeekStartDate)
						Exit For
					End If
				Next rcolCurrentCompanyWeek
			End If
		Case "2-WEEKLY"
			If vintPayPeriod = 0 Then vintPayPeriod = 2
			rcolCompanyTwoWeeks = New clsCompanyTwoWeeks
			If gobjRALTAVO.TorteTecSelectCompanyTwoWeeksForCompany(vlngFKCompany, rcolCompanyTwoWeeks) Then
				' The two-weekly table follows the weekly rule, with 54 as the period that yields
				' its start plus one day.
				For Each rcolCurrentCompanyTwoWeek In rcolCompanyTwoWeeks.CollectionObj
					If rcolCurrentCompanyTwoWeek.WeekNumber > vintPayPeriod Then
						rdtmEffectiveDate = rcolCurrentCompanyTwoWeek.WeekStartDate
						Exit For
					ElseIf rcolCurrentCompanyTwoWeek.WeekNumber = 54 And vintPayPeriod = 54 Then
						rdtmEffectiveDate = DateAdd(DateInterval.Day, 1, rcolCurrentCompanyTwoWeek.WeekStartDate)
						Exit For
					End If
				Next rcolCurrentCompanyTwoWeek
			End If
		Case "4-WEEKLY"
			rcolCompanyFourWeeks = New clsCompanyFourWeeks
			If gobjRALTAVO.TorteTecSelectCompanyFourWeeksForCompany(vlngFKCompany, rcolCompanyFourWeeks) Then
				' The four-weekly table follows the same rule, with 56 as the period that yields
				' its start plus one day.
				For Each rcolCurrentCompanyFourWeek In rcolCompanyFourWeeks.CollectionObj
					If rcolCurrentCompanyFourWeek.WeekNumber > vintPayPeriod Then
						rdtmEffectiveDate = rcolCurrentCompanyFourWeek.WeekStartDate
						Exit For
					ElseIf rcolCurrentCompanyFourWeek.WeekNumber = 56 And vintPayPeriod = 56 Then
						rdtmEffectiveDate = DateAdd(DateInterval.Day, 1, rcolCurrentCompanyFourWeek.WeekStartDate)
						Exit For
					End If
				Next rcolCurrentCompanyFourWeek
			End If
		Case Else
			rcolCompanyMonths = New clsCompanyMonths
			If gobjRALTAVO.TorteTecSelectCompanyMonthsForCompany(vlngFKCompany, rcolCompanyMonths) Then
				' Monthly table, used for every other frequency name. Month 12 given as period 12
				' yields month 12's start plus one day. If no entry qualifies in whichever table
				' is read, the function returns the default Date value, midnight on 1 January of
				' year 1.
				For Each rcolCurrentCompanyMonth In rcolCompanyMonths.CollectionObj
					If rcolCurrentCompanyMonth.MonthNumber > vintPayPeriod Then
						rdtmEffectiveDate = rcolCurrentCompanyMonth.MonthStartDate
						Exit For
					ElseIf rcolCurrentCompanyMonth.MonthNumber = 12 And vintPayPeriod = 12 Then
						rdtmEffectiveDate = DateAdd(DateInterval.Day, 1, rcolCurrentCompanyMonth.MonthStartDate)
						Exit For
					End If
				Next rcolCurrentCompanyMonth
			End If
	End Select
	If (mstrPayFreq = UCase("Weekly") Or mstrPayFreq = UCase("2-weekly") Or mstrPayFreq = UCase("4-weekly")) And (vstrPayFrequency = UCase("Monthly") Or vstrPayFrequency = UCase("Quarterly") Or vstrPayFrequency = UCase("Half-Yearly") Or vstrPayFrequency = UCase("Annual")) Then
		ReturnMonthFromWeekNo(vintPayPeriod, rlngTxMonth)
		vintPayPeriod = rlngTxMonth
	ElseIf (mstrPayFreq = UCase("Monthly") Or mstrPayFreq = UCase("Quarterly") Or mstrPayFreq = UCase("Half-Yearly") Or mstrPayFreq = UCase("Annual")) And (vstrPayFrequency = UCase("Weekly") Or vstrPayFrequency = UCase("2-weekly") Or vstrPayFrequency = UCase("4-weekly")) Then 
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
	If vintPayPeriod = 0 Then
		vintPayPeriod = 1
	End If
	
	ReturnEffectiveDate = rdtmEffectiveDate
	
	Exit Function
	
PROC_ERR: 
	
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.PopEffectivedateCbo"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function

''' <summary>
''' Maps a tax week to its tax month in bands of four or five weeks: week 13 gives month 3 and week
''' 14 gives month 4, while weeks 48 to 54 and 56 give month 12. A week in none of the listed cases,
''' such as 0, leaves rlngTaxMonth unchanged while the function still returns True.
''' </summary>
Public Function ReturnMonthFromWeekNo(ByVal vlngTxWeek As Integer, ByRef rlngTaxMonth As Integer) As Boolean
	On Error GoTo PROC_ERR
	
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
		Case 48, 49, 50, 51, 52, 53, 54, 56
			rlngTaxMonth = 12
	End Select
	ReturnMonthFromWeekNo = True
	
	Exit Function
	
PROC_ERR: 
	
	With Err
		If UCase(.Source) = gstr_PROJECT_NAME Then
			.Source = "modLookUps.ReturnMonthFromWeekNo"
		End If
		.Raise(Err.Number, .Source, Err.Description)
	End With
	
End Function
End Module
