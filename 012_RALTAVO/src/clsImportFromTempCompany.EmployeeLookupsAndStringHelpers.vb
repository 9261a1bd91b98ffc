' Helper routines for the import: small string and date utilities, loaders that fill lookup and
' entity collections through gobjRALTAVO, and resolvers that map an imported text value to a
' primary key. The resolvers for bank codes, bank accounts, departments, divisions and locations
' first search the caller's cached collection. When nothing matches, they insert a new row and
' take item 1 of TorteTecSelectEntityLatest as the new key. They then reload the cache so later
' rows in the same import can find the new entry. The title and NI code resolvers never insert;
' they fall back to the first entry's key and return False. Most routines use On Error GoTo and
' re-raise the error under this class's method name, while FormatString shows a message box and
' returns an empty string instead.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports ADODB
Imports QTACBusLogic


Partial Public Class clsImportFromTempCompany
	
	
	
	
	
	''' <summary>
	''' Builds the date 1 January 1800 from text joined with DateSeparator and parses it with CDate
	''' under the current culture. Because day and month are both 01, the result is the same whether
	''' the culture reads the day or the month first.
	''' </summary>
	Function DateNotDefined() As Date
		
		DateNotDefined = CDate("01" & DateSeparator & "01" & DateSeparator & "1800")
		
	End Function
	
	''' <summary>
	''' Applies a VB Format pattern to the value and returns the text. The return value is set in
	''' Finally, which runs even after Exit Function. On success the formatted text comes back; on
	''' any exception the error description is shown in a message box and an empty string is
	''' returned.
	''' </summary>
	Function FormatString(ByVal vstrToFormat As String, ByVal vstrStyle As String) As String
		
		
		
		
		
		Dim strFormattedString As String
		
		
		
		
		strFormattedString = ""
		
		
		Try
			strFormattedString = Format(vstrToFormat, vstrStyle)
			
			Exit Function
			
			
		Catch ex As Exception
			
			
			MsgBox(Err.Description)
			
			
		Finally
			
			FormatString = strFormattedString
			
		End Try
		
		
	End Function
	
	''' <summary>
	''' Returns the trimmed text before the first occurrence of the delimiter's first character, and
	''' removes that text plus the delimiter from rstrInput. With no delimiter present, the whole
	''' remaining input is returned and rstrInput becomes empty, so repeated calls walk a delimited
	''' line. Example: "Smith, John" with "," returns "Smith" and leaves " John", whose leading
	''' space is trimmed on the next call.
	''' </summary>
	Function GetNextStr(ByRef rstrInput As String, ByVal vstrDelimiter As String) As String
		
		
		
		
		
		
		
		Dim lngPosition As Integer
		
		On Error GoTo ErrLabel
		
		lngPosition = InStr(rstrInput, Left(vstrDelimiter, 1))
		
		
		
		' InStr returns 0 when the character is absent, so any nonzero position counts as True
		' here.
		If lngPosition Then
			GetNextStr = Left(rstrInput, lngPosition - 1)
			rstrInput = Mid(rstrInput, lngPosition + 1)
		Else
			GetNextStr = rstrInput
			rstrInput = ""
		End If
		
		GetNextStr = Trim(GetNextStr)
		
		Exit Function
		
' Errors whose source is this assembly are relabelled with this method's name, then re-raised with
' the same number and description.
ErrLabel: 
		
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsImportFromTempCompany.GetNextStr"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Creates the collection when the caller passes Nothing; ByRef lets the caller receive that
	''' new object. It then fills the collection with all LUTitle lookup rows and returns
	''' gobjRALTAVO's success flag.
	''' </summary>
	Function SelectLUTitleRecords(ByRef rcolLUTitles As clsLUTitles) As Boolean
		
		
		
		
		
		On Error GoTo ErrLabel
		
		If rcolLUTitles Is Nothing Then
			rcolLUTitles = New clsLUTitles
		End If
		
		SelectLUTitleRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUTitle", QTACBL.clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAllFields, rcolLUTitles, False, False)
		
		Exit Function
		
' Shared error pattern: when the source equals the fixed name checked below, it is replaced with
' this method's name, and the error is re-raised to the caller with its original number and
' description.
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectLUTitleRecords"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Finds the NI code whose first character equals the trimmed input, stores its key and returns
	''' True. The whole trimmed input is compared with one character, so only single-character input
	''' can match: "A" matches a code starting with A, while "AB" matches none. With no match it
	''' returns False but still hands back the first entry's key, so the collection needs at least
	''' one item.
	''' </summary>
	Function IdentifyLUNICodeRecord(ByVal vstrNICode As String, ByVal vcolLUNICodes As clsLUNICodes, ByRef rlngPKLUNICode As Integer) As Boolean
		
		
		
		
		
		
		Dim strNICode As String
		Dim lngCount As Integer
		Dim objLUNICode As clsLUNICode
		
		
		
		
		
		
		On Error GoTo ErrLabel
		
		' -1 marks "not found" until the loop stores a real key.
		rlngPKLUNICode = -1
		strNICode = Trim(vstrNICode)
		
		For lngCount = 1 To vcolLUNICodes.Count
			objLUNICode = vcolLUNICodes.Item(lngCount)
			If Left(objLUNICode.NICode, 1) = strNICode Then
				rlngPKLUNICode = objLUNICode.PKLUNICode
				IdentifyLUNICodeRecord = True
				Exit For
			End If
			
			objLUNICode = Nothing
		Next lngCount
		
		If rlngPKLUNICode = -1 Then
			rlngPKLUNICode = vcolLUNICodes.Item(1).PKLUNICode
			IdentifyLUNICodeRecord = False
		End If
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyLUNICodeRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Matches the trimmed title against each entry ignoring case, so " mr " matches "Mr"; stored
	''' titles are not trimmed before comparing. With no match it returns False and falls back to
	''' the first entry's key, as the NI code lookup does.
	''' </summary>
	Function IdentifyLUTitleRecord(ByVal vstrTitle As String, ByVal vcolLUTitles As clsLUTitles, ByRef rlngPKLUTitle As Integer) As Boolean
		
		
		
		
		
		
		Dim strTitle As String
		Dim lngCount As Integer
		Dim objLUTitle As clsLUTitle
		
		
		
		
		
		
		On Error GoTo ErrLabel
		
		rlngPKLUTitle = -1
		strTitle = Trim(vstrTitle)
		
		For lngCount = 1 To vcolLUTitles.Count
			objLUTitle = vcolLUTitles.Item(lngCount)
			If LCase(objLUTitle.Title) = LCase(strTitle) Then
				rlngPKLUTitle = objLUTitle.PKLUTitle
				IdentifyLUTitleRecord = True
				Exit For
			End If
			
			objLUTitle = Nothing
		Next lngCount
		
		If rlngPKLUTitle = -1 Then
			rlngPKLUTitle = vcolLUTitles.Item(1).PKLUTitle
			IdentifyLUTitleRecord = False
		End If
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.IdentifyLUTitleRecord"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Prepares a declaration for the employee with Declaration2 set, but inserts it only when the
	''' company has RTIEnabled and SchemeType equals 2. For any other company nothing is written and
	''' the result stays False.
	''' </summary>
	Function InsertP46Declaration(ByVal vlngFKEmployee As Integer, ByVal vobjCompany As clsCompany) As Boolean
		
		
		
		
		
		
		Dim objP46Declaration As New clsP46Declaration
		
		
		
		On Error GoTo ErrLabel
		
		With objP46Declaration
			.FKEmployee = vlngFKEmployee
			.Declaration2 = True
		End With
		
		
		If vobjCompany.RTIEnabled And vobjCompany.SchemeType = 2 Then
			InsertP46Declaration = gobjRALTAVO.TorteTecInsertEntity("P46Declaration", objP46Declaration, -1)
		End If
		
		objP46Declaration = Nothing
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.InsertP46Declaration"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Builds one pay history row from the imported values and returns True only when the insert
	''' succeeds.
	''' </summary>
	Function InsertPayHistory(ByVal vdblSalary As Double, ByVal vdblPayRate As Double, ByVal vdblStdHours As Double, ByVal vdatPayDate As Date, ByVal vlngPKEmployee As Integer, ByVal vstrSalaried As String, ByVal vlngCalcType As Integer, ByVal vlngPayFreq As Integer) As Boolean
		
		
		
		
		
		
		
		Dim objPayHistory As clsPayHistory
		
		
		On Error GoTo ErrLabel
		
		objPayHistory = New clsPayHistory
		
		With objPayHistory
			.CalculationType = vlngCalcType
			.FKEmployee = vlngPKEmployee
			.FKPayFrequency = vlngPayFreq
			.StartDate = vdatPayDate
			
			
			' Only the exact upper-case texts YES and NO set Salaried; any other value leaves the
			' property as the new object holds it.
			If vstrSalaried = "YES" Then
				.Salaried = True
			ElseIf vstrSalaried = "NO" Then 
				.Salaried = False
			End If
			
			.Salary = vdblSalary
			.StdHours = vdblStdHours
			.PayRate = vdblPayRate
			
			
			
			' With positive standard hours, the passed pay rate is replaced by salary divided by
			' hours; for example, 30000 over 37.5 gives 800. Under Option Strict Off the Double
			' reaches FormatString as text, and the formatted text converts back to Double on
			' assignment. Zero or negative hours keep the given rate and avoid dividing by zero.
			If .StdHours > 0.0#
				.PayRate = FormatString(.Salary / .StdHours, "################0.00")
			End If
			
		End With
		

		If gobjRALTAVO.TorteTecInsertEntity("PayHistory", objPayHistory, -1) Then
			InsertPayHistory = True
		End If
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.InsertPayHistory"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' True when Double.TryParse, using the current culture, accepts the text; Nothing or empty
	''' text gives False.
	''' </summary>
	Function IsNumericNet(ByVal sText As String) As Boolean
		
		Dim ret As Double
		
		
		If Double.TryParse(sText, ret) Then
			
			IsNumericNet = True
			
		Else
			
			IsNumericNet = False
			
		End If
		
	End Function
	
	''' <summary>
	''' Resolves an account number to a bank account key, creating the account under vlngFKLUBank
	''' when it is not found. For a new employee the lookup is skipped, so a new account row is
	''' inserted whenever a bank key is supplied. With no bank key (-1) and no account found,
	''' rlngReturnFK is set to -1.
	''' </summary>
	Function ReturnBankAccountforVP(ByVal vstrField As String, ByVal rcolBankAccounts As clsBankAccounts, ByRef rlngReturnFK As Integer, ByVal vlngFKLUBank As Integer, ByVal vblnNewEmployee As Boolean) As Boolean

		' Modified 30/09/2005 New employees creating new banks are zero length works here

		Dim llngBankId As Integer
		
		On Error GoTo ErrLabel
		
		ReturnBankAccountforVP = True
		
		If vblnNewEmployee = True Then
			llngBankId = -1
		Else
			ReturnBankAccountforVP = IdentifyBankAccountRecord(vstrField, rcolBankAccounts, llngBankId)
		End If
		
		
		If llngBankId = -1 And vlngFKLUBank <> -1 Then

			Dim objBankAccount As New clsBankAccount
			With objBankAccount
				.BankAccountNo = vstrField
        .FKLUBank = vlngFKLUBank

        ReturnBankAccountforVP = gobjRALTAVO.TorteTecInsertEntity("BankAccount", objBankAccount, -1)
        
      
      End With
			
			
			' The new row's key comes from item 1 of TorteTecSelectEntityLatest, and from here on
			' the Boolean result reflects that select rather than the insert.
			Dim luBank As New clsBankAccounts
      ReturnBankAccountforVP = gobjRALTAVO.TorteTecSelectEntityLatest("BankAccount", 0, luBank)
			
			' rcolBankAccounts is passed ByVal, but Clear and the reload act on the caller's
			' object, so the caller's cache now includes the new account.
			rcolBankAccounts.Clear()
			SelectBankAccountRecords(rcolBankAccounts)
			
			If ReturnBankAccountforVP Then
				rlngReturnFK = luBank.Item(1).PKBankAccount
			End If
			
		Else
			
			rlngReturnFK = llngBankId
		End If
		
		' Runs on every path that reaches it, including when an existing account was found.
		CheckFKLUBank(vlngFKLUBank, rlngReturnFK)
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.ReturnFKBankAccountforVP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Resolves a sort code to a bank lookup key, inserting a modifiable bank row when none
	''' matches. IdentifyLuBankRecord also sets rblnNoneValue for the caller.
	''' </summary>
	Function ReturnBankCodeforVP(ByVal vstrField As String, ByVal rcolLUBanks As clsLUBanks, ByRef rlngReturnFK As Integer, ByRef rblnNoneValue As Boolean) As Boolean
		
		
		' modification history
		' 0106 prevent creation of duplicate new bank
		
		
		
		
		
		Dim llngBankId As Integer
		
		On Error GoTo ErrLabel
		
		ReturnBankCodeforVP = IdentifyLuBankRecord(vstrField, rcolLUBanks, llngBankId, rblnNoneValue)
		
		' 0106 if rblnNoneValue not true then is no bank called 'NONE'
		
		' IF 0002552 - CORRECT IF STATEMENT
    If vstrField = "000000" Then
      ' A sort code of 000000 is always treated as not found, so each such row inserts a new bank
      ' entry even when one already exists.
      llngBankId = -1
    End If
		
		
		If llngBankId = -1 Then
			
			Dim objLUBank As New clsLUBank
			With objLUBank
				.BankSortCode = vstrField
				.Modifiable = True
        ' The insert and the select below must both succeed for rlngReturnFK to be set.
        ReturnBankCodeforVP = gobjRALTAVO.TorteTecInsertEntity("LuBank", objLUBank, -1)
			End With
			
      
			Dim luBank As New clsLUBanks
        ReturnBankCodeforVP = ReturnBankCodeforVP And gobjRALTAVO.TorteTecSelectEntityLatest("LuBank", 0, luBank)
			
			' Clear and the reload act on the caller's collection object, so later rows can find
			' the new bank.
			rcolLUBanks.Clear()
			SelectLUBankRecords(rcolLUBanks)
			
			If ReturnBankCodeforVP Then
				rlngReturnFK = luBank.Item(1).PKLUBank
			End If
		Else
			rlngReturnFK = llngBankId
		End If
		
		' Forced True when the bank already existed; a failed insert or select leaves the result False.
		If llngBankId <> -1 Then ReturnBankCodeforVP = True
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.ReturnBankCodeforVP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Lookup-only variant of ReturnBankAccountforVP that never inserts. A new employee skips the
	''' lookup and gets False. When no account is found, rlngReturnFK keeps whatever the caller set,
	''' so the caller must initialise it.
	''' </summary>
	Function ReturnBankAccount(ByVal vstrField As String, ByVal rcolBankAccounts As clsBankAccounts, ByRef rlngReturnFK As Integer, ByVal vlngFKLUBank As Integer, ByVal vblnNewEmployee As Boolean) As Boolean
		
		
		
		
		
		Dim llngBankId As Integer
		
		On Error GoTo ErrLabel
		
		ReturnBankAccount = True
		
		If vblnNewEmployee = True Then
			llngBankId = -1
			ReturnBankAccount = False
		Else
			ReturnBankAccount = IdentifyBankAccountRecord(vstrField, rcolBankAccounts, llngBankId)
		End If
		
		If llngBankId <> -1 Then
			rlngReturnFK = llngBankId
		End If
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.ReturnFKBankAccountforVP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Resolves a department name for the company to a key, inserting a modifiable department when
	''' none is found. It then replaces rcolDepartments with a freshly loaded collection, which the
	''' caller receives because the parameter is ByRef.
	''' </summary>
	Function ReturnFKDepartmentforVP(ByVal vstrField As String, ByRef rcolDepartments As clsDepartments, ByVal vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
		
		
		
		
		
		
		Dim llngDeptId As Integer
		
		
		
		
		On Error GoTo ErrLabel
		
		ReturnFKDepartmentforVP = IdentifyDepartmentRecord(vstrField, rcolDepartments, llngDeptId, vlngCompanyId)
		
		If llngDeptId = -1 Then
			Dim objDepartment As New clsDepartment
			With objDepartment
				.DepartmentName = vstrField
				.FKCompany = vlngCompanyId
				.Modifiable = True

        ReturnFKDepartmentforVP = gobjRALTAVO.TorteTecInsertEntity("department", objDepartment, -1)
			End With
			
			Dim dept As New clsDepartments
        ReturnFKDepartmentforVP = gobjRALTAVO.TorteTecSelectEntityLatest("department", 0, dept)

      rcolDepartments = New clsDepartments()
      SelectDepartmentRecords(rcolDepartments)
			
			' If the latest-row select reports failure, rlngReturnFK keeps its previous value.
			If ReturnFKDepartmentforVP Then
				rlngReturnFK = dept.Item(1).PKDepartment
			End If
		Else
			rlngReturnFK = llngDeptId
		End If
		
		' Every path that reaches here returns True, so callers see failure only as a raised error
		' or an unchanged rlngReturnFK.
		ReturnFKDepartmentforVP = True
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.ReturnFKDepartmentforVP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same find-or-insert flow as the department resolver, for divisions; the cache is rebuilt
	''' through SelectDivisionRecords.
	''' </summary>
	Function ReturnFKDivisionforVP(ByVal vstrField As String, ByRef rcolDivisions As clsDivisions, ByVal vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
		
		
		
		
		
		
		Dim llngDivId As Integer
		
		
		
		
		On Error GoTo ErrLabel
		
		ReturnFKDivisionforVP = IdentifyDivisionRecord(vstrField, rcolDivisions, llngDivId, vlngCompanyId)
		
		
		If llngDivId = -1 Then
			Dim objDivision As New clsDivision
      With objDivision
        .DivisionName = vstrField
        .FKCompany = vlngCompanyId
        .Modifiable = True
        ReturnFKDivisionforVP = gobjRALTAVO.TorteTecInsertEntity("Division", objDivision, -1)
        
        
      End With
      
      Dim division As New clsDivisions
      ReturnFKDivisionforVP = gobjRALTAVO.TorteTecSelectEntityLatest("Division", 0, division)

			rcolDivisions = New clsDivisions()
      SelectDivisionRecords(rcolDivisions)

      If ReturnFKDivisionforVP Then
        rlngReturnFK = division.Item(1).PKDivision
      End If
		Else
			rlngReturnFK = llngDivId
		End If
		
		' As with departments, True is returned even when the insert or select reported failure.
		ReturnFKDivisionforVP = True
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.ReturnFKDivisionforVP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Creates the collection when Nothing is passed, then fills it with all Division rows in
	''' ascending order, passing Nothing as the fourth argument.
	''' </summary>
	Function SelectDivisionRecords(ByRef rcolDivisions As clsDivisions) As Boolean
		
		
		
		
		
		On Error GoTo ErrLabel
		
		If rcolDivisions Is Nothing Then
			rcolDivisions = New clsDivisions
		End If
		
		SelectDivisionRecords = gobjRALTAVO.TorteTecSelectEntities("Division", QTACBL.clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAllFields, rcolDivisions, Nothing, QTACBL.clsQTACBL.TorteTecSortOrderEnum.qgAscending)
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectDivisionRecords"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same find-or-insert flow for locations. The new key is item 1 of the latest Location row,
	''' and the cache is replaced by a freshly loaded collection.
	''' </summary>
	Function ReturnFKLocationforVP(ByVal vstrField As String, ByRef rcolLocations As clsLocations, ByVal vlngCompanyId As Integer, ByRef rlngReturnFK As Integer) As Boolean
		
		
		
		
		
		
		Dim llngLocId As Integer
		
		
		
		
		On Error GoTo ErrLabel
		
		ReturnFKLocationforVP = IdentifyLocationRecord(vstrField, rcolLocations, llngLocId, vlngCompanyId)
		
		If llngLocId = -1 Then
			Dim objLocation As New clsLocation
			With objLocation
				.LocationName = vstrField
				.FKCompany = vlngCompanyId
				.Modifiable = True
				
				ReturnFKLocationforVP = gobjRALTAVO.TorteTecInsertEntity("Location", objLocation, -1)
			End With
			
      
      Dim loc As New clsLocations()

      ReturnFKLocationforVP = gobjRALTAVO.TorteTecSelectEntityLatest("Location", 0, loc)
      
			rcolLocations = New clsLocations()
      SelectLocationRecords(rcolLocations)

			If ReturnFKLocationforVP Then
				rlngReturnFK = loc.Item(1).PKLocation
			End If
		Else
			rlngReturnFK = llngLocId
		End If
		
		' Forced True whatever the insert and select returned.
		ReturnFKLocationforVP = True
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.ReturnFKLocationforVP"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same pattern as SelectLUTitleRecords, for payment method lookups.
	''' </summary>
	Function SelectLUPaymentMethodRecords(ByRef rcolLUPaymentMethods As clsLUPaymentMethods) As Boolean
		
		
		
		
		
		On Error GoTo ErrLabel
		
		If rcolLUPaymentMethods Is Nothing Then
			rcolLUPaymentMethods = New clsLUPaymentMethods
		End If
		
		SelectLUPaymentMethodRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPaymentMethod", QTACBL.clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAllFields, rcolLUPaymentMethods, False, False)
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectLUPaymentMethodRecords"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Same pattern as SelectLUTitleRecords, for payroll status lookups.
	''' </summary>
	Function SelectLUPayrollStatusRecords(ByRef rcolLUPayrollStatuss As clsLUPayrollStatuss) As Boolean
		
		
		
		
		
		On Error GoTo ErrLabel
		
		If rcolLUPayrollStatuss Is Nothing Then
			rcolLUPayrollStatuss = New clsLUPayrollStatuss
		End If
		
		SelectLUPayrollStatusRecords = gobjRALTAVO.TorteTecSelectEntitiesLookup("LUPayrollStatus", QTACBL.clsQTACBL.TorteTecFieldSelectionEnum.qgSelectAllFields, rcolLUPayrollStatuss, False, False)
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectLUPayrollStatusRecords"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Unlike the generic loaders, this one is scoped to one company: it requests the employee bank
	''' accounts of vlngPKCompany.
	''' </summary>
	Function SelectBankAccountforCompanyRecords(ByRef rcolBankAccounts As clsBankAccounts, ByVal vlngPKCompany As Integer) As Boolean
		
		
		
		
		On Error GoTo ErrLabel
		
		If rcolBankAccounts Is Nothing Then
			rcolBankAccounts = New clsBankAccounts
		End If
		
		SelectBankAccountforCompanyRecords = gobjRALTAVO.TorteTecSelectEmployeeBankAccountsForCompany(vlngPKCompany, rcolBankAccounts)
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelecBankAccountforCompanyRecords"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Company-scoped department loader; the department resolver above reloads through
	''' SelectDepartmentRecords instead.
	''' </summary>
	Function SelectDepartmentRecordsByCompany(ByRef rcolDepartments As clsDepartments, ByVal vlngPKCompany As Integer) As Boolean
		
		
		
		
		On Error GoTo ErrLabel
		
		If rcolDepartments Is Nothing Then
			rcolDepartments = New clsDepartments
		End If
		
		SelectDepartmentRecordsByCompany = gobjRALTAVO.TorteTecSelectDepartmentsForCompany(vlngPKCompany, rcolDepartments)
		
		Exit Function
		
ErrLabel: 
		
		With Err
			If UCase(.Source) = "QTAC1516" Then
				.Source = "clsImportFromTempCompany.SelectDepartmentRecordsByCompany"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
End Class
