' Builds report SQL by fetching stored query text by name and extending it with filter, grouping
' and sort clauses from the shared gObjReportValues object. Absence reports combine up to eight
' sub-queries: each is fetched with GetSQL, passed through BuildReportSQL and joined into the
' ByRef result. BuildReportSQL splits off the WHERE text, rebuilds it through StandardRecordset
' and modSQL, then adds the sort order for the current ReportId. CrystalDate turns a YYYY-MM-DD
' string into a Crystal Date(...) expression. Each function re-raises errors, naming itself as the
' source when the error came from this assembly.
Partial Module modReports


	'Error-handling: Complete

	'Public Variables

	Private Function BuildAbsenceSQL(ByVal strQryName As String, ByRef rstrSQl As String) As Boolean

		'This function is used to build a SQL statement for reports
		'on employee absences (holidays, sick leave etc)

		Dim strBaseQueryName As String
		Dim strAbSQL As String

		strBaseQueryName = ""

		On Error GoTo Err_Handler

		'Set up options for the report based
		'on the 'parent' query ... e.g. qryReportEmployeeAbsenceByDate
		Select Case strQryName
			' Both whole-absence reports switch on every absence flag, overwriting earlier choices
			' in gObjReportValues. The pay-period report keeps the flags already set. Any other
			' name leaves the base empty, so the sub-query names become just "Union1" and so on.
			Case "qryReportEmployeeAbsenceByDate", "qryEmployeeAbsenceByType"

				strBaseQueryName = "qryReportEmployeeAbsence"
				'Now set the options for this report
				With gObjReportValues

					.AbsenceAdoption = True
					.AbsenceAuthorised = True
					.AbsenceHoliday = True
					.AbsenceMaternity = True
					.AbsencePaternity = True
					.AbsenceSharedParentalLeave = True
					.AbsenceSick = True
					.AbsenceUnauthorised = True
				End With

			Case "qryAbsenceByPayPeriod"

				strBaseQueryName = "qryReportEmployeeAbsence"
		End Select

		'We need to incorporate various sub queries
		'for each type of absence being reported on

		Dim strSQLAllAbsence As String

		' Kept separately because strBaseQueryName is reused below as each sub-query's full name.
		strSQLAllAbsence = strBaseQueryName

		' The authorised branch assigns rstrSQl outright, replacing what the caller passed. Later
		' branches append only when rstrSQl already has text, so the first enabled type never
		' starts with UNION. If no flag is set, rstrSQl comes back as passed.
		If gObjReportValues.AbsenceAuthorised = True Then

			strBaseQueryName = strSQLAllAbsence & "Union1"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			' Each sub-query is filtered and sorted on its own before joining, with its own name
			' choosing the filter.
			BuildReportSQL(strAbSQL, strBaseQueryName)

			rstrSQl = strAbSQL

		End If

		If gObjReportValues.AbsenceUnauthorised = True Then

			strBaseQueryName = strSQLAllAbsence & "Union2"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				rstrSQl = rstrSQl & " UNION " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		If gObjReportValues.AbsenceSick = True Then

			strBaseQueryName = strSQLAllAbsence & "Union3"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				rstrSQl = rstrSQl & " UNION " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		If gObjReportValues.AbsenceAdoption = True Then

			strBaseQueryName = strSQLAllAbsence & "Union4"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				rstrSQl = rstrSQl & " UNION " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		If gObjReportValues.AbsenceMaternity = True Then

			strBaseQueryName = strSQLAllAbsence & "Union5"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				rstrSQl = rstrSQl & " UNION " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		If gObjReportValues.AbsencePaternity = True Then

			strBaseQueryName = strSQLAllAbsence & "Union6"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				rstrSQl = rstrSQl & " UNION " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		If gObjReportValues.AbsenceHoliday = True Then

			strBaseQueryName = strSQLAllAbsence & "Union7"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				' Unlike the other branches, this join uses UNION ALL, so duplicate rows are kept.
				rstrSQl = rstrSQl & " UNION ALL " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		If gObjReportValues.AbsenceSharedParentalLeave = True Then

			strBaseQueryName = strSQLAllAbsence & "Union9"
			strAbSQL = GetSQL(strBaseQueryName, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

			BuildReportSQL(strAbSQL, strBaseQueryName)

			If Len(rstrSQl) > 0 Then
				rstrSQl = rstrSQl & " UNION " & strAbSQL
			Else
				rstrSQl = strAbSQL
			End If

		End If

		Return True

' Reached only through On Error, since the success path returns first. It tags the error with this
' function's name when the source is the assembly name, then re-raises it.
Err_Handler:

		With Err()

			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modReports.BuildAbsenceSQL"
			End If

			.Raise(Err.Number, .Source, Err.Description)

		End With

	End Function

	Private Function BuildReportSQL(ByRef rstrSQl As String, ByVal vstrQryName As String) As Boolean

		'PURPOSE: To extend the initial query by adding WHERE clauses etc

		Dim strWhere As String
		Dim strGroupBy As String
		Dim strAllSQL As String

		strWhere = ""
		strGroupBy = ""

		On Error GoTo Err_Handler

		' Works on a copy so rstrSQl changes only after every step succeeds.
		strAllSQL = rstrSQl

		' strWhere starts empty and is later appended after strAllSQL, so this call must leave the
		' WHERE text in strWhere.
		modSQL.RemoveSQLClause(strWhere, strAllSQL, "WHERE")

		Select Case vstrQryName

			Case "qryReportPayrollStatus"
				' For payroll status, the GROUP BY part moves from strWhere into strGroupBy so it
				' can follow the rebuilt WHERE text in valid clause order.
				modSQL.RemoveSQLClause(strGroupBy, strWhere, "GROUP BY")

		End Select

		' The WHERE and GROUP BY text is put back only when both calls return True.
		If StandardRecordset(strAllSQL, vstrQryName) = True Then
			If modSQL.AddWhereSQL(strWhere, strAllSQL) = True Then
				strAllSQL = strAllSQL & strWhere & strGroupBy
			End If
		End If

		' Sorting needs the report id, so it is skipped when no report values object exists.
		If Not gObjReportValues Is Nothing Then
			modSQL.AddSortOrder(strAllSQL, gObjReportValues.ReportId)
		End If


		rstrSQl = strAllSQL

		Return True

Err_Handler:

		With Err()

			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modReports.BuildReportSQL"
			End If

			.Raise(Err.Number, .Source, Err.Description)

		End With

	End Function

	Private Function CrystalDate(ByVal vstrDate As String) As String
		'PURPOSE: Format vstrDate to appropriate Crystal value

		'ARGUMENTS:
		'vstrDate: String to convert

		'RETURNS: Formatted date

		'check that date is passed in the format YYYY-MM-DD
		Dim strDate As String
		strDate = ""

		On Error GoTo Err_Handler

		' Dashes must sit at positions 5 and 8 with none after, and the year, month and day parts
		' must be numeric.
		If (InStr(1, vstrDate, "-") = 5 And InStr(6, vstrDate, "-") = 8 And InStr(9, vstrDate, "-") = 0) _
		And (IsNumericNet(Mid(vstrDate, 1, 4)) And IsNumericNet(Mid(vstrDate, 6, 2)) _
		And IsNumericNet(Mid(vstrDate, 9, 2))) Then

			' YYYY-MM-DD gives Date(YYYY, MM, DD), keeping leading zeros because Mid copies text.
			' Any other input raises vbObjectError, which the handler passes on unchanged because
			' its source is not the assembly name.
			strDate = "Date(" & Mid(vstrDate, 1, 4) & ", " & Mid(vstrDate, 6, 2) & ", " _
			& Mid(vstrDate, 9, 2) & ")"

		Else
			'invalid format for supplied date
			Err.Raise(vbObjectError, "modReports.CrystalDate", "Invalid format for supplied date.")

		End If

		Return strDate

Err_Handler:

		With Err()

			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modReports.CrystalDate"
			End If

			.Raise(Err.Number, .Source, Err.Description)

		End With

	End Function

End Module
