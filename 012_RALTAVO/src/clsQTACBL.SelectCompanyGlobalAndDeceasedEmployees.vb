' Builds SQL text for three employee lookups on clsQTACBL, runs each through
' mobjQtacDA.QtacGetRecordset on the class connection mcnnTorteTec with the TimeDelay timeout, and
' copies the rows into a collection the caller passes by reference. The first two methods list
' employees for one company or across all companies, with an optional text search, leaver
' exclusion, up to three division, department or location filters, grouping and a sort order. The
' third returns pay rows of deceased employees in a pay-period range for P45 printing. Each call
' builds its own command and recordset. Errors raised inside this application are re-raised with
' the method name as their source.
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL


	''' <summary>
	''' Builds one SELECT string in a fixed order: the column list chosen by the group level, the
	''' FROM clause chosen by the mode, then the base WHERE, the optional filters, and either GROUP
	''' BY or the employee sort. It runs the query and fills rcolEmployeeList only when the fetch
	''' reports success. The return value is that fetch result, so False means this method added
	''' nothing to the collection.
	''' </summary>
	Public Function TorteTecSelectEmployeesForCompany(ByVal vlngFKCompany As Integer, _
		ByVal vblnQPayMode As Boolean, _
		ByRef rcolEmployeeList As clsEmployeesForCompanys, _
		Optional ByVal vlngPKUser As Integer = 0, _
		Optional ByVal vlngSortOrder As TorteTecSortEmployeeField = TorteTecSortEmployeeField.qgSortStaffName, _
		Optional ByVal vblnIncludeLeavers As Boolean = True, _
		Optional ByVal vlngSearchField As TorteTecSearchField = TorteTecSearchField.qgSearchFieldNone, _
		Optional ByVal vlngSearchComparison As TorteTecSearchComparison = TorteTecSearchComparison.qgSearchComparisonNone, _
		Optional ByVal vstrSearchValue As String = "", _
		Optional ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
		Optional ByVal vlngWhereLevel1Value As Integer = -1, _
		Optional ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
		Optional ByVal vlngWhereLevel2Value As Integer = -1, _
		Optional ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
		Optional ByVal vlngWhereLevel3Value As Integer = -1, _
		Optional ByVal vlngGroupByLevel As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
		Optional ByVal vlngFKSection As Integer = 0, _
		Optional ByVal vblnSubcontractor As Boolean = False) _
	As Boolean

		' Purpose : Returns a recordset of employees for the given company
		'           The employees are sorted as required & matching the Search parameters

		Dim lobjCommand As ADODB.Command
		Dim lrstEmployees As ADODB.Recordset
		Dim lblnOK As Boolean
		Dim lstrSQL As String
		Dim lstrSQLWhere As String
		Dim lstrNewSearchField As String
		Dim lstrLengthRight As Integer
		Dim llngOldFieldValue As Integer
		Dim lblnLeftJoin As Boolean
		'
		Dim lstrFieldToDelete As String
		Dim lstrFirstField As String
		Dim lstrGroup As String

		Static lstrStaffNumber As String
		'
		' default things to nothing
		lstrSQL = ""
		lstrSQLWhere = ""
		lstrNewSearchField = ""
		lstrGroup = ""
		lstrFieldToDelete = ""

		On Error GoTo ErrorTrap

		lblnOK = False

		lobjCommand = New ADODB.Command
		lobjCommand.CommandTimeout = TimeDelay
		With lobjCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText

			' The search column is resolved first because the comparison clause later in the
			' method uses it. When no search field is chosen, lstrNewSearchField stays empty.
			If (vlngSearchField <> TorteTecSearchField.qgSearchFieldNone) Then
				Select Case vlngSearchField

					Case TorteTecSearchField.qgSearchFieldSurname
						lstrNewSearchField = "strSurname"

					Case TorteTecSearchField.qgSearchFieldForenames
						lstrNewSearchField = "strForenames"

					Case TorteTecSearchField.qgSearchFieldTaxCode
						lstrNewSearchField = "strCurTaxCode"

					Case TorteTecSearchField.qgSearchFieldPostCode
						lstrNewSearchField = "tblEmployee.strPostCode"

					Case TorteTecSearchField.qgSearchFieldNINumber
						lstrNewSearchField = "strNINumber"

					Case TorteTecSearchField.qgSearchFieldStaffNo
						lstrNewSearchField = "strStaffNo"

					Case TorteTecSearchField.qgSearchFieldPayFrequency
						lstrNewSearchField = "strPayFrequency"

					Case TorteTecSearchField.qgSearchFieldTradingName
						lstrNewSearchField = "strTradingName"

					Case TorteTecSearchField.qgSearchFieldCRN
						lstrNewSearchField = "strCompanyRegistrationNumber"

					Case TorteTecSearchField.qgSearchFieldPayrollID
						lstrNewSearchField = "strIRPRNumber"
					Case Else

				End Select
			End If

			' The group level decides the shape of every row. For Division, only lngFKDivision and
			' strDivisionName are selected, and the GROUP BY below lists exactly these two
			' columns. With no level, one full row is returned per employee.
			Select Case vlngGroupByLevel
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrSQL = "SELECT lngFKDivision, tblDivision.strDivisionName "
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrSQL = "SELECT lngFKDepartment, tblDepartment.strDepartmentName "
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrSQL = "SELECT lngFKLocation, tblLocation.strLocationName "
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					lstrSQL = "SELECT lngPKEmployee, lngFKLUTitle, lngFKLUPayrollStatus, lngFKDivision, lngFKDepartment, lngFKLocation, tblemployee.lngFKCompany, " & _
							" strStaffNo, strSurname, strForenames, strCurTaxCode, strNINumber, lngLastPayWM, lngLastTaxWM, lngLastPayStatus, strTradingName, tblemployee.strPostCode, lngGender," & _
							" tblEmployee.blnLocked, tblEmployee.dtmLockedDate, tblEmployee.strLockedBy, tblLUPayFrequency.strPayFrequency, tblLUPayrollStatus.strPayrollstatus, tblEmployee.blnSubcontractor ," & _
							" tblemployee.lngStartPayWM, strNotes, blnSubcontractor,blnFPSSubmitted "
			End Select
			' FROM
			If (vblnQPayMode = True) Then

				' Q-PAY MODE.....
				If vlngGroupByLevel = qgDisplayLevelsEnum.qgDisplayLevelNone Then
					' These name columns come from the department, location and division joins
					' that the Q-Pay FROM clause adds. Because those are inner joins, an
					' employee without a matching row in all three tables is not returned.
					lstrSQL = lstrSQL & ",tblLocation.strLocationName, tblDivision.strDivisionName, tblDepartment.strDepartmentName"
				End If
				' Q-Pay mode has no per-user join, so every matching employee of the company is
				' eligible. The department, location and division tables are always joined here so
				' that their name columns can be selected.
				lstrSQL = lstrSQL & " FROM tblLUPayrollStatus INNER JOIN tblLUPayFrequency INNER JOIN tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany" & _
						" AND tblCompany.lngPKCompany = tblEmployee.lngFKCompany ON tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency AND" & _
						" tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency ON tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus AND" & _
						" tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus" & _
						" INNER JOIN tblDepartment ON tblEmployee.lngFKDepartment = tblDepartment.lngPKDepartment" & _
						" INNER JOIN tblLocation ON tblEmployee.lngFKLocation = tblLocation.lngPKLocation" & _
						" INNER JOIN tblDivision ON tblEmployee.lngFKDivision = tblDivision.lngPKDivision "

			Else

				' Q-HR MODE.....
				lstrSQL = lstrSQL & " FROM (tblLUPayrollStatus INNER JOIN  (tblLUPayFrequency INNER JOIN (tblCompany INNER JOIN tblEmployee ON " & _
				" tblCompany.lngPKCompany = tblEmployee.lngFKCompany) ON " & _
				" tblLUPayFrequency.lngPKLUPayFrequency = tblEmployee.lngFKLUPayFrequency) ON " & _
				" tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus) " & _
				" INNER JOIN tblUserEmployee ON tblEmployee.lngPKEmployee = tblUserEmployee.lngFKEmployee"
				' Q-HR mode joins tblUserEmployee so the user filter added later can apply. The
				' name tables are joined only when grouping, because only then are their name
				' columns selected. Left joins keep employees whose key has no match; they group
				' under a null name.
				If vlngGroupByLevel <> qgDisplayLevelsEnum.qgDisplayLevelNone Then
					lstrSQL = lstrSQL & " LEFT JOIN tblDepartment ON tblEmployee.lngFKDepartment = tblDepartment.lngPKDepartment" & _
						" LEFT JOIN tblLocation ON tblEmployee.lngFKLocation = tblLocation.lngPKLocation" & _
						" LEFT JOIN tblDivision ON tblEmployee.lngFKDivision = tblDivision.lngPKDivision "
				End If

			End If

			' The WHERE clause restates the join conditions and then fixes the company and the
			' mode. vlngFKCompany is an Integer, so it is concatenated as a plain number, and the
			' mode flag is written as 1 or 0.
			lstrSQL = lstrSQL & " WHERE" & _
					" tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus AND" & _
					" tblEmployee.lngFKLUPayFrequency =" & _
					" tblLUPayFrequency.lngPKLUPayFrequency AND " & _
					" tblEmployee.lngFKCompany =" & _
					" tblCompany.lngPKCompany AND " & _
					" tblEmployee.lngFKCompany = " & vlngFKCompany & " AND " & _
					" blnQPayMode = " & IIf(vblnQPayMode, "1", "0")

			' Include subcontractors required ?
			If vblnSubcontractor Then
				' Only True narrows the result to subcontractors. False adds no condition, so both
				' kinds of employee come back.
				lstrSQL = lstrSQL & _
						  " AND tblEmployee.blnSubcontractor = 1"
			End If

			' Q-HR only: employees are limited to those linked to vlngPKUser. With the default of
			' 0, the clause reads lngFKUser=0.
			If vblnQPayMode = False Then

				' Q-HR only - Add any user groups which restrict the employees selected here...
				lstrSQL = lstrSQL & " AND tblUserEmployee.lngFKUser=" & vlngPKUser & _
						" AND tblEmployee.lngPKEmployee=tblUserEmployee.lngFKEmployee"
			End If

			If vblnIncludeLeavers Then
				lstrSQLWhere = ""
			Else
				' Leavers are recognised by the text of the payroll status. Rows whose status is
				' 'Left' or 'Deceased' are dropped, and every other status is kept.
				lstrSQLWhere = "(tblLUPayrollStatus.strPayrollstatus <> 'Left' AND tblLUPayrollStatus.strPayrollstatus <> 'Deceased')"
			End If

			If Len(lstrSQLWhere) > 0 Then
				lstrSQL = lstrSQL & " AND " & lstrSQLWhere
			End If

			' Each comparison replaces lstrSQLWhere and doubles single quotes in the value. For
			' example, surname O'Brien with Equals gives strSurname = 'O''Brien', and Smi with
			' StartsWith gives strSurname LIKE 'Smi%'.
			If (vlngSearchComparison <> TorteTecSearchComparison.qgSearchComparisonNone) Then
				Select Case vlngSearchComparison
					Case TorteTecSearchComparison.qgSearchComparisonEquals
						lstrSQLWhere = lstrNewSearchField & " = '" & Replace(vstrSearchValue, "'", "''") & "'"
					Case TorteTecSearchComparison.qgSearchComparisonStartsWith
						lstrSQLWhere = lstrNewSearchField & " LIKE '" & Replace(vstrSearchValue, "'", "''") & "%'"
					Case TorteTecSearchComparison.qgSearchComparisonContains
						lstrSQLWhere = lstrNewSearchField & " LIKE '%" & Replace(vstrSearchValue, "'", "''") & "%'"
					Case TorteTecSearchComparison.qgSearchComparisonEndsWith
						' EndsWith trims the value and uses its length in RIGHT. For example, "son
						' " becomes RIGHT(strSurname,3)='son'.
						lstrLengthRight = Len(Trim(vstrSearchValue))
						lstrSQLWhere = "RIGHT(" & lstrNewSearchField & "," & lstrLengthRight & ")='" & Replace(Trim(vstrSearchValue), "'", "''") & "'"
					Case Else
				End Select
			End If

			' When no comparison was chosen, lstrSQLWhere still holds the leaver condition set
			' above, or is empty. In that case the same AND term is appended a second time, which
			' does not change which rows qualify.
			If Len(lstrSQLWhere) > 0 Then
				lstrSQL = lstrSQL & " AND " & lstrSQLWhere
			End If

			' do the where levels
			Select Case vlngWhereLevel1Field
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrNewSearchField = "lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrNewSearchField = "lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrNewSearchField = "lngFKLocation"
				' A level of None jumps to the next label, so its value, -1 by default, is only
				' used when a field is given.
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' dont want to search by any fields
					' exit the 'with' code
					GoTo lblWhere2
				Case Else
			End Select

			' Each level adds an equality on one key column. For example, level 1 set to
			' Department with value 7 appends AND lngFKDepartment = 7. Levels are independent and
			' are ANDed together.
			lstrSQL = lstrSQL & " AND " & lstrNewSearchField & " = " & vlngWhereLevel1Value

lblWhere2:

			' Level 2 follows the same pattern as level 1.
			Select Case vlngWhereLevel2Field
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrNewSearchField = "lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrNewSearchField = "lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrNewSearchField = "lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' dont want to search by any fields
					' exit the 'with' code
					GoTo lblWhere3
				Case Else
			End Select

			lstrSQL = lstrSQL & " AND " & lstrNewSearchField & " = " & vlngWhereLevel2Value

lblWhere3:

			' Level 3 follows the same pattern as level 1.
			Select Case vlngWhereLevel3Field
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrNewSearchField = "lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrNewSearchField = "lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrNewSearchField = "lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' dont want to search by any fields
					' exit the 'with' code
					GoTo lblWhere4
				Case Else
			End Select

			lstrSQL = lstrSQL & " AND " & lstrNewSearchField & " = " & vlngWhereLevel3Value

lblWhere4:

			' Restrict to a particular Controller Section ?
			If vlngFKSection > 0 Then
				' A section of 0 or less leaves companies in every section.
				lstrSQL = lstrSQL & " AND tblCompany.lngFKSection = " & vlngFKSection
			End If


			' When grouping, the same column list is used for both GROUP BY and ORDER BY. The jump
			' to lblSortLevel2 then skips the employee sort, so vlngSortOrder has no effect on
			' grouped results.
			Select Case vlngGroupByLevel
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrGroup = "tblDivision.strDivisionName,lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrGroup = "tblDepartment.strDepartmentName ,lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrGroup = "tblLocation.strLocationName,lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' Without grouping, control falls through to the employee sort.
					GoTo lblSortLevel1
				Case Else
			End Select

			lstrSQL = lstrSQL & " GROUP BY " & lstrGroup
			lstrSQL = lstrSQL & " ORDER BY " & lstrGroup

			GoTo lblSortLevel2

lblSortLevel1:

			' Now set up the sort order of the employees...
			Select Case vlngSortOrder

				' A sort value not listed here adds no ORDER BY, so the order is whatever the
				' database returns. ASC applies only to the last column; the earlier columns use
				' the default ascending order.
				Case TorteTecSortEmployeeField.qgSortStaffNumber
					lstrSQL = lstrSQL & " ORDER BY  strStaffNo ASC"
				Case TorteTecSortEmployeeField.qgSortStaffName
					lstrSQL = lstrSQL & " ORDER BY  strSurname, strForenames ASC"
				Case TorteTecSortEmployeeField.qgSortTaxPeriodPlusStaffNumber
					lstrSQL = lstrSQL & " ORDER BY  lngLastTaxWM, strStaffNo ASC"
				Case TorteTecSortEmployeeField.qgSortTaxPeriodPlusStaffName
					lstrSQL = lstrSQL & " ORDER BY  lngLastTaxWM, strSurname, strForenames ASC"
			End Select

lblSortLevel2:
			' CommandText is assigned once, after the whole statement has been built.
			.CommandText = lstrSQL
		End With


		lrstEmployees = New ADODB.Recordset
		' The lock type is set before the recordset is handed to QtacGetRecordset together with
		' the command.
		lrstEmployees.LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
		lblnOK = mobjQtacDA.QtacGetRecordset(lobjCommand, lrstEmployees, 1)


		' if we get nothing back - probable cause might be a corrupted select
		' DONT treat it as critical !
		If lblnOK Then
			' The group level goes with the recordset because the columns selected depend on it.
			' The result of the copy does not affect the return value.
			CopyEmployeesForCompanyRstToColl(lrstEmployees, rcolEmployeeList, vlngGroupByLevel)
		End If

		' Tidy up
		lobjCommand = Nothing
		lrstEmployees = Nothing

		TorteTecSelectEmployeesForCompany = lblnOK

		Exit Function

ErrorTrap:
		With Err
			' Only errors whose source is this application's title are relabelled with the method
			' name. Errors from other sources keep their own source, and all errors are raised
			' again to the caller.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectEmployeesForCompany"
			End If
			.Raise(.Number, .Source, .Description)
		End With

		TorteTecSelectEmployeesForCompany = False

	End Function

	''' <summary>
	''' Works like the company lookup but across every company. There is no company, section,
	''' subcontractor or per-user filter, and the sort always leads with the client number so each
	''' company's employees stay together.
	''' </summary>
	Public Function TorteTecSelectGlobalEmployees(ByVal vblnQPayMode As Boolean, _
												ByRef rcolEmployeeList As clsEmployeesForCompanys, _
												Optional ByVal vlngPKUser As Integer = 0, _
												Optional ByVal vlngSortOrder As TorteTecSortEmployeeField = TorteTecSortEmployeeField.qgSortStaffName, _
												Optional ByVal vblnIncludeLeavers As Boolean = True, _
												Optional ByVal vlngSearchField As TorteTecSearchField = TorteTecSearchField.qgSearchFieldNone, _
												Optional ByVal vlngSearchComparison As TorteTecSearchComparison = TorteTecSearchComparison.qgSearchComparisonNone, _
												Optional ByVal vstrSearchValue As String = "", _
												Optional ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
												Optional ByVal vlngWhereLevel1Value As Integer = -1, _
												Optional ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
												Optional ByVal vlngWhereLevel2Value As Integer = -1, _
												Optional ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone, _
												Optional ByVal vlngWhereLevel3Value As Integer = -1, _
												Optional ByVal vlngGroupByLevel As qgDisplayLevelsEnum = qgDisplayLevelsEnum.qgDisplayLevelNone) _
											As Boolean

		' Purpose : Returns a recordset of employees
		'           The employees are sorted as required & matching the Search parameters

		Dim lobjCommand As ADODB.Command
		Dim lrstEmployees As ADODB.Recordset
		Dim lblnOK As Boolean
		Dim lstrSQL As String
		Dim lstrSQLWhere As String
		Dim lstrNewSearchField As String
		Dim lstrLengthRight As Integer
		Dim llngOldFieldValue As Integer
		Dim lblnLeftJoin As Boolean
		Dim lintSearchMode As Integer
		Dim lstrFieldToDelete As String
		Dim lstrFirstField As String
		Dim lstrGroup As String

		Static lstrStaffNumber As String
		'
		' default things to nothing
		lstrSQL = ""
		lstrSQLWhere = ""
		lstrNewSearchField = ""
		lstrGroup = ""
		lstrFieldToDelete = ""

		On Error GoTo ErrorTrap

		lblnOK = False

		lobjCommand = New ADODB.Command
		lobjCommand.CommandTimeout = TimeDelay
		With lobjCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText

			' Trading name and registration number are not offered as search fields here.
			If (vlngSearchField <> TorteTecSearchField.qgSearchFieldNone) Then
				Select Case vlngSearchField

					Case TorteTecSearchField.qgSearchFieldSurname
						lstrNewSearchField = "strSurname"

					Case TorteTecSearchField.qgSearchFieldForenames
						lstrNewSearchField = "strForenames"

					Case TorteTecSearchField.qgSearchFieldTaxCode
						lstrNewSearchField = "strCurTaxCode"

					Case TorteTecSearchField.qgSearchFieldPostCode
						lstrNewSearchField = "tblEmployee.strPostCode"

					Case TorteTecSearchField.qgSearchFieldNINumber
						lstrNewSearchField = "strNINumber"

					Case TorteTecSearchField.qgSearchFieldStaffNo
						lstrNewSearchField = "strStaffNo"

					Case TorteTecSearchField.qgSearchFieldPayFrequency
						lstrNewSearchField = "strPayFrequency"

					Case TorteTecSearchField.qgSearchFieldPayrollID
						lstrNewSearchField = "strIRPRNumber"

					Case Else
				End Select
			End If

			' With a group level, only that key column is selected and no GROUP BY is added later,
			' so one row per employee is still returned.
			Select Case vlngGroupByLevel
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrSQL = "SELECT lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrSQL = "SELECT lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrSQL = "SELECT lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					lstrSQL = "SELECT lngPKEmployee, lngFKLUTitle, lngFKLUPayrollStatus, lngFKDivision, lngFKDepartment, lngFKLocation, lngFKCompany, " & _
							" strStaffNo, strSurname, strForenames, strCurTaxCode, strNINumber, lngLastPayWM, lngLastTaxWM, lngLastPayStatus, lngStartPayWM , blnFPSSubmitted, " & _
							" tblEmployee.strPostCode, lngGender, tblEmployee.blnLocked, tblEmployee.dtmLockedDate, tblEmployee.strLockedBy, tblLUPayFrequency.strPayFrequency, tblLUPayrollStatus.strPayrollstatus, tblemployee.strNotes, tblemployee.blnSubcontractor "
			End Select
			' FROM
			If (vblnQPayMode = True) Then

				' Q-PAY MODE.....
				lstrSQL = lstrSQL & " FROM tblEmployee, tblCompany,  "
				' lintSearchMode holds the mode as 1 or 0 for the WHERE clause below.
				lintSearchMode = 1

			Else

				' Q-HR MODE.....
				lstrSQL = lstrSQL & " FROM tblEmployee, tblCompany, "
				lintSearchMode = 0

			End If

			' Tables are joined through WHERE conditions over a comma-separated FROM list. The
			' trailing comma left by either branch leads into the lookup tables added here.
			' lintSearchMode supplies the same 1/0 flag as vblnQPayMode.
			lstrSQL = lstrSQL & " tblLUPayFrequency, tblLUPayrollStatus WHERE tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus AND" & _
					" tblEmployee.lngFKLUPayFrequency =" & _
					" tblLUPayFrequency.lngPKLUPayFrequency AND " & _
					" blnQPayMode = " & lintSearchMode & " AND tblCompany.lngPKCompany = tblEmployee.lngFKCompany "

			If vblnIncludeLeavers Then
				' The always-true "1=1" keeps the following " AND " valid when leavers are
				' included.
				lstrSQLWhere = "1=1"
			Else
				lstrSQLWhere = "(tblLUPayrollStatus.strPayrollstatus <> 'Left' AND tblLUPayrollStatus.strPayrollstatus <> 'Deceased')"
			End If

			lstrSQL = lstrSQL & " AND " & lstrSQLWhere

			If (vlngSearchComparison <> TorteTecSearchComparison.qgSearchComparisonNone) Then
				Select Case vlngSearchComparison
					Case TorteTecSearchComparison.qgSearchComparisonEquals
						lstrSQLWhere = lstrNewSearchField & " = '" & Replace(vstrSearchValue, "'", "''") & "'"
					Case TorteTecSearchComparison.qgSearchComparisonStartsWith
						lstrSQLWhere = lstrNewSearchField & " LIKE '" & Replace(vstrSearchValue, "'", "''") & "%'"
					Case TorteTecSearchComparison.qgSearchComparisonContains
						lstrSQLWhere = lstrNewSearchField & " LIKE '%" & Replace(vstrSearchValue, "'", "''") & "%'"
					Case TorteTecSearchComparison.qgSearchComparisonEndsWith
						lstrLengthRight = Len(Trim(vstrSearchValue))
						lstrSQLWhere = "RIGHT(" & lstrNewSearchField & "," & lstrLengthRight & ")='" & Replace(Trim(vstrSearchValue), "'", "''") & "'"
					Case Else
				End Select
			End If

			' This AND is always appended. Without a comparison, it repeats the leaver condition
			' or 1=1 set above, which leaves the rows unchanged.
			lstrSQL = lstrSQL & " AND " & lstrSQLWhere

			' do the where levels
			Select Case vlngWhereLevel1Field
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrNewSearchField = "lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrNewSearchField = "lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrNewSearchField = "lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' dont want to search by any fields
					' exit the 'with' code
					GoTo lblWhere2
				Case Else
			End Select

			lstrSQL = lstrSQL & " AND " & lstrNewSearchField & " = " & vlngWhereLevel1Value

lblWhere2:

			Select Case vlngWhereLevel2Field
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrNewSearchField = "lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrNewSearchField = "lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrNewSearchField = "lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' dont want to search by any fields
					' exit the 'with' code
					GoTo lblWhere3
				Case Else
			End Select

			lstrSQL = lstrSQL & " AND " & lstrNewSearchField & " = " & vlngWhereLevel2Value

lblWhere3:

			Select Case vlngWhereLevel3Field
				Case qgDisplayLevelsEnum.qgDisplayLevelDivision
					lstrNewSearchField = "lngFKDivision"
				Case qgDisplayLevelsEnum.qgDisplayLevelDepartment
					lstrNewSearchField = "lngFKDepartment"
				Case qgDisplayLevelsEnum.qgDisplayLevelLocation
					lstrNewSearchField = "lngFKLocation"
				Case qgDisplayLevelsEnum.qgDisplayLevelNone
					' dont want to search by any fields
					' exit the 'with' code
					GoTo lblWhere4
				Case Else
			End Select

			lstrSQL = lstrSQL & " AND " & lstrNewSearchField & " = " & vlngWhereLevel3Value

lblWhere4:

			' Now set up the sort order of the employees...
			Select Case vlngSortOrder

				Case TorteTecSortEmployeeField.qgSortStaffNumber
					' Client number comes first in every sort order, so rows are ordered company
					' by company, then by the chosen field.
					lstrSQL = lstrSQL & " ORDER BY tblCompany.strClientNumber, strStaffNo ASC"
				Case TorteTecSortEmployeeField.qgSortStaffName
					lstrSQL = lstrSQL & " ORDER BY tblCompany.strClientNumber, strSurname, strForenames ASC"
				Case TorteTecSortEmployeeField.qgSortTaxPeriodPlusStaffNumber
					lstrSQL = lstrSQL & " ORDER BY tblCompany.strClientNumber, lngLastTaxWM, strStaffNo ASC"
				Case TorteTecSortEmployeeField.qgSortTaxPeriodPlusStaffName
					lstrSQL = lstrSQL & " ORDER BY tblCompany.strClientNumber, lngLastTaxWM, strSurname, strForenames ASC"
			End Select

			.CommandText = lstrSQL
		End With


		lrstEmployees = New ADODB.Recordset
		lrstEmployees.LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
		lblnOK = mobjQtacDA.QtacGetRecordset(lobjCommand, lrstEmployees, 1)


		' if we get nothing back - probable cause might be a corrupted select
		' DONT treat it as critical !
		If lblnOK Then
			' The group level is passed along as in the company lookup. The copy result does not
			' affect the return value.
			CopyEmployeesForCompanyRstToColl(lrstEmployees, rcolEmployeeList, vlngGroupByLevel)
		End If

		' Tidy up
		lobjCommand = Nothing
		lrstEmployees = Nothing

		TorteTecSelectGlobalEmployees = lblnOK

		Exit Function

ErrorTrap:
		With Err
			' The source is relabelled only for errors raised inside this application, then the
			' error is re-raised.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsQTACBL.TorteTecSelectGlobalEmployees"
			End If
			.Raise(.Number, .Source, .Description)
		End With

		TorteTecSelectGlobalEmployees = False

	End Function

	''' <summary>
	''' Selects Deceased Employees to be given a P45
	''' </summary>
	Public Function TorteTecSelectDeceasedEmployees(ByRef rcolEmployees As clsEmployees,
												ByVal vlngPayWmFrom As Integer,
												ByVal vlngPayWMTo As Integer,
												ByVal vblnAlreadyPrinted As Boolean,
												ByVal vlngPKEmployee As Integer,
												ByVal vstrCompany As String) As Boolean

		' Unlike the list methods, this one also returns False when copying the rows into
		' rcolEmployees fails.
		Dim lrstP45 As ADODB.Recordset
		Dim lblnOK As Boolean
		Dim lstrSproc As String
		Dim lobjCommand As ADODB.Command
		Dim lstrP45 As String
		Dim lstrEmployee As String
		Dim lstrSQL As String

		On Error GoTo ErrorTrap

		lblnOK = False

		' The command is created before the filters are built because the company values are
		' appended to it as parameters.
		lobjCommand = New ADODB.Command
		lobjCommand.CommandTimeout = TimeDelay

		' always choose the current company as we cant get information for
		' the company itself... just pick the current company and then use the company
		' name that is assigned to each employee in the recordset to select the company name

		' Chose whether employee found already got a P45 or not or have first P45's to print
		' and chosen Deceased employee as target
		If vblnAlreadyPrinted Then
			' Passing True leaves blnP45Printed unfiltered, so both printed and unprinted pay rows
			' are returned.
			lstrP45 = ""
		Else
			lstrP45 = " AND tblPay.blnP45Printed <> 1 "
		End If

		' Both -1 and 0 mean every employee.
		If vlngPKEmployee = -1 Or vlngPKEmployee = 0 Then
			lstrEmployee = ""
		Else
			lstrEmployee = " and tblPay.lngFKEmployee = " & vlngPKEmployee
		End If

		' An empty company string means no company filter. Otherwise the value is a comma list;
		' for example, "12, 15,,20" yields three parameters and IN (?,?,?), because blank entries
		' are skipped.
		If vstrCompany.Length > 0 Then
			Dim lcolCompanyParams As New System.Collections.Generic.List(Of String)
			Dim lstrCompanyID As String
			For Each lstrCompanyID In vstrCompany.Split(","c)
				If lstrCompanyID.Trim().Length > 0 Then
					lcolCompanyParams.Add("?")
					' ADO binds ? markers by position in the order the parameters are appended.
					' These must therefore remain the only markers in the text, or the values will
					' shift. A non-numeric entry fails in CInt and goes to the error trap.
					lobjCommand.Parameters.Append(lobjCommand.CreateParameter("lngFKCompany" & lcolCompanyParams.Count, ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(lstrCompanyID.Trim())))
				End If
			Next
			' The company filter is added to any single-employee filter built above.
			lstrEmployee = lstrEmployee & " and tblEmployee.lngFKCompany IN  (" & String.Join(",", lcolCompanyParams.ToArray()) & ") "
		End If

		With lobjCommand
			.ActiveConnection = mcnnTorteTec
			.CommandType = ADODB.CommandTypeEnum.adCmdText

			' tblPay is inner joined, so each employee appears once for every pay row in the
			' range. Between is inclusive: for example, 1 to 12 includes both periods 1 and 12.
			' tblEmployee.* brings every employee column for the copy routine.
			lstrSQL = "SELECT tblLUPayrollStatus.strPayrollStatus, tblPay.blnP45Printed, tblEmployee.*," & _
								" tblPay.lngPayWM " & _
								"FROM tblLUPayrollStatus INNER JOIN (tblEmployee INNER JOIN tblPay ON " & _
								"tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) " & _
								"ON tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus " & _
								"WHERE tblLUPayrollStatus.strPayrollStatus='Deceased' " & lstrP45 & _
								"AND tblPay.lngPayWM Between " & vlngPayWmFrom & " And " & vlngPayWMTo & lstrEmployee

			.CommandText = lstrSQL
		End With

		lrstP45 = New ADODB.Recordset
		lrstP45.LockType = ADODB.LockTypeEnum.adLockBatchOptimistic
		lblnOK = mobjQtacDA.QtacGetRecordset(lobjCommand, lrstP45, 1)
		If lblnOK Then

			' The copy's own result becomes the return value.
			lblnOK = CopyRstToCollForEmployee(lrstP45, rcolEmployees)
		End If

		' Tidy up
		lobjCommand = Nothing
		lrstP45 = Nothing

		TorteTecSelectDeceasedEmployees = lblnOK

		Exit Function

		' ========================= error handler ===================================================
ErrorTrap:
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				' The same relabelling as in the other methods is applied, then the error is
				' raised to the caller.
				.Source = "clsQTACBL.TorteTecSelectDeceasedEmployees"
			End If
			.Raise(.Number, .Source, .Description)
		End With

		TorteTecSelectDeceasedEmployees = False

	End Function

End Class
