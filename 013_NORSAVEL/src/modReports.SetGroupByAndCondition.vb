Option Strict Off
Option Explicit On

Imports VELRERIX
Imports CrystalDecisions.CrystalReports.Engine
Imports TelreNia1718

Partial Module modReports

	''' <summary>
	''' Chooses the group indices and data source for the current report, assigns the group fields
	''' by level, then sets sort order. vstrQueryName is ByVal, so the reassignments below never
	''' reach the caller.
	''' </summary>
	Private Function SetGroupBy(ByVal vstrQueryName As String, ByRef rcraReportGroups As CrystalDecisions.CrystalReports.Engine.Groups) As Boolean

		'** Description: Based on the Report Id Value, Passes the value to be incorporated in 
		'** the SetReportFields and contains function calls for the Sorting and grouping func-
		'** tions of the various Crystal Reports
		'** Other modules called : SetGroupCondition, SetGroupConditionSortOrder
		'*******************************************************************
		'** Arguements:- vstrQuery - A SQL statement - Basically the FROM clause
		'**              rcraReportGroups - Group collection of the corresponding Crystal Report Object
		'** Returns:- True / False depending on the success of sorting and grouping the Reports
		'*******************************************************************

		Dim vcrxdbFieldPKCompany As CrystalDecisions.CrystalReports.Engine.FieldDefinition
		Dim vcrxdbFieldClientNumber As CrystalDecisions.CrystalReports.Engine.FieldDefinition
		Dim vcrxdbFieldDepartMent As CrystalDecisions.CrystalReports.Engine.FieldDefinition
		Dim vcrxdbFieldLocation As CrystalDecisions.CrystalReports.Engine.FieldDefinition
		Dim vcrxdbFieldDivision As CrystalDecisions.CrystalReports.Engine.FieldDefinition
		Dim vcrxdbFieldSortFirst As CrystalDecisions.CrystalReports.Engine.FieldDefinition
		Dim vcrxdbFieldSortSecond As CrystalDecisions.CrystalReports.Engine.FieldDefinition

		Dim vblnAddToOrder As Boolean
		Dim vblnFieldsSet As Boolean

		'** Fix for Calculation Passed, Varible Passed Does not gets cleared and might 
		'** interfere with the function call 
		Dim vstrQueryNameFix As String = ""
		Dim vblnRecoGroup As Boolean = False
		'**=========================================================

		Dim vintDepartMentLevel As Integer
		Dim vintLocationLevel As Integer
		Dim vintCompanyLevel As Integer
		Dim vintDivisionLevel As Integer

		vblnAddToOrder = False

		' Errors numbered -2147213279 resume at the next statement; any other error is raised
		' again to the caller.
		On Error GoTo ErrHandler
		'** Check the Report Id having 4 group levels..... ( Quick Password Change Request Reports )
		If gObjReportValues.ReportId = 27 Or gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 10 Or gObjReportValues.ReportId = 11 Or gObjReportValues.ReportId = 12 Or gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 82 Or gObjReportValues.ReportId = 134 Or gObjReportValues.ReportId = 139 Or gObjReportValues.ReportId = 149 Or gObjReportValues.ReportId = 163 Or gObjReportValues.ReportId = 20 Or gObjReportValues.ReportId = 87 Or gObjReportValues.ReportId = 64 Or gObjReportValues.ReportId = 99 Or gObjReportValues.ReportId = 91 Or gObjReportValues.ReportId = 162 Or gObjReportValues.ReportId = 167 Then

			'** 4 Levels
			vintCompanyLevel = 2
			' These variables are group indices, not fields: GroupByLvl1 goes to the company
			' index, GroupByLvl2 to location, GroupByLvl3 to department, and division is used only
			' for sort order. What each group holds comes from the GroupByLvl strings. For these
			' reports the indices start at group 2.
			vintLocationLevel = 3
			vintDepartmentLevel = 4
			vintDivisionLevel = 5
		Else
			' These reports have one more leading group, so the indices run from 3 to 6.
			If gObjReportValues.ReportId = 35 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 39 Or gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 31 Or gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 135 Or gObjReportValues.ReportId = 159 Then

				'** 5 Levels
				vintCompanyLevel = 3
				vintLocationLevel = 4
				vintDepartmentLevel = 5
				vintDivisionLevel = 6
			Else

				'** 3 levels
				vintCompanyLevel = 0
				' All other reports start at group 0, so GroupByLvl1 sets the outermost group.
				vintLocationLevel = 1
				vintDepartmentLevel = 2
				vintDivisionLevel = 3
			End If
		End If

		' Overrides the caller's query name for these reports; any other id keeps the value passed
		' in. Reports 31 and 91 share qryReportP14P16.
		If gObjReportValues.ReportId = 13 Then
			vstrQueryName = "qryReportCalcAudit"
		ElseIf gObjReportValues.ReportId = 31 Then
			vstrQueryName = "qryReportP14P16"
		ElseIf gObjReportValues.ReportId = 60 Then
			vstrQueryName = "qryReportPensionAnalysis"
		ElseIf gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 135 Then
			vstrQueryName = "qryReportSecurityPayslip"
		ElseIf gObjReportValues.ReportId = 96 Then
			vstrQueryName = "qryReportEmployeeList"
		ElseIf gObjReportValues.ReportId = 159 Then
			vstrQueryName = "qryReportAddressPayslip"


		ElseIf gObjReportValues.ReportId = 91 Then
			vstrQueryName = "qryReportP14P16"
		End If

		'** The Select Case Clause helps to set the Query Name depending on queries 
		'** which were actually used for front end data retrieval for that report

		Select Case gObjReportValues.ReportId

			' These reports read from a table named "ado", so fields are looked up there rather
			' than under the query name.
			Case 7, 8, 61, 66, 67, 71, 73, 75, 79, 80, 81, 84, 88, 89, 90, 95, 97, 98, 99, 100, 101, 102, 103, 104, 113, 136, 137, 138, 150, 151

				'** Returns a ADODB.Recordset
				vstrQueryNameFix = "ado"
				vblnRecoGroup = False

			Case 65, 72, 76, 122
				vstrQueryNameFix = "ado"
				vblnRecoGroup = True

			' The table name for these reports carries a ";1" suffix. Example:
			' "qryReportPayrollSummary" becomes "qryReportPayrollSummary;1".
			Case 64, 83, 139, 149, 167
				'** Returns a Query Name with Declaration requirement
				vstrQueryNameFix = vstrQueryName & ";1"
				vblnRecoGroup = False

			' These reports set only vblnAddToOrder. The query name and the reco flag keep their
			' initial values.
			Case 16, 32, 77, 161, 162
				vblnAddToOrder = True

			Case Else
				vstrQueryNameFix = vstrQueryName
				vblnRecoGroup = False

		End Select

		'** Set all the relative fields with the current Query Name
		vcrxdbFieldDepartMent = mobjReport.Database.Tables(0).Fields(0)
		' Each field starts as the first field of the first table, so none is Nothing when passed
		' on. This needs the report to have at least one table with one field.
		vcrxdbFieldLocation = mobjReport.Database.Tables(0).Fields(0)
		vcrxdbFieldDivision = mobjReport.Database.Tables(0).Fields(0)
		vcrxdbFieldSortFirst = mobjReport.Database.Tables(0).Fields(0)
		vcrxdbFieldSortSecond = mobjReport.Database.Tables(0).Fields(0)
		vcrxdbFieldPKCompany = mobjReport.Database.Tables(0).Fields(0)
		vcrxdbFieldClientNumber = mobjReport.Database.Tables(0).Fields(0)
		' Must run before any grouping or sort call, because those calls use the fields set here.
		vblnFieldsSet = SetReportFields(vcrxdbFieldDepartMent, vcrxdbFieldLocation, vcrxdbFieldDivision, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, vblnRecoGroup, vstrQueryNameFix, vcrxdbFieldClientNumber, vblnAddToOrder)

		' These reports get sort order at one index only. Exit Function skips all grouping by the
		' GroupByLvl strings.
		If gObjReportValues.ReportId = 60 Or gObjReportValues.ReportId = 61 Or gObjReportValues.ReportId = 75 Then
			Call SetGroupConditionSortOrder(vintLocationLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
			Exit Function
			'** Selection Criteria 2 : Group By - 3 ( Selection ) , Sort Order - 2
		ElseIf gObjReportValues.ReportId = 73 Or gObjReportValues.ReportId = 76 Or gObjReportValues.ReportId = 80 Or gObjReportValues.ReportId = 84 Or gObjReportValues.ReportId = 79 Or gObjReportValues.ReportId = 88 Or gObjReportValues.ReportId = 72 Or gObjReportValues.ReportId = 95 Or gObjReportValues.ReportId = 14 Or gObjReportValues.ReportId = 99 Or gObjReportValues.ReportId = 100 Or gObjReportValues.ReportId = 113 Or gObjReportValues.ReportId = 138 Or gObjReportValues.ReportId = 150 Or gObjReportValues.ReportId = 151 Or gObjReportValues.ReportId = 86 Then

			' Report 99 is also in the four-level list, so its company index here is 2. Reports
			' such as 14 and 86 use 0.
			Call SetGroupConditionSortOrder(vintCompanyLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
			Exit Function
			'** Selection Criteria 3 : Group By - Location ( Selection ) , Sort Order - 2
		ElseIf gObjReportValues.ReportId = 103 Or gObjReportValues.ReportId = 89 Then

			Call SetGroupConditionSortOrder(vintLocationLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
			Exit Function
			'** Selection Criteria : Group By No Group ( Selection ) , Sort Order - 2
		ElseIf gObjReportValues.ReportId = 27 Then

			' Section numbers 12 to 14 are fixed to this report's layout: 12 follows level 3, 13
			' level 2 and 14 level 1. Execution then falls through to the normal grouping.
			If gobjGlobalData.CurrentCompany.PageThrowSections Then
				If Not gObjReportValues.GroupByLvl3 = "Company" Then mobjReport.ReportDefinition.Sections(12).SectionFormat.EnableNewPageAfter = True
				If Not gObjReportValues.GroupByLvl2 = "Company" Then mobjReport.ReportDefinition.Sections(13).SectionFormat.EnableNewPageAfter = True
				If Not gObjReportValues.GroupByLvl1 = "Company" Then mobjReport.ReportDefinition.Sections(14).SectionFormat.EnableNewPageAfter = True
			Else
			End If
		End If

		'** Group the First Level
		Call SetGroupCondition(gObjReportValues.GroupByLvl1, vintCompanyLevel, vcrxdbFieldDepartMent, vcrxdbFieldLocation, vcrxdbFieldDivision, vcrxdbFieldPKCompany, vcrxdbFieldClientNumber, rcraReportGroups)

		'** These reports dont have the group by on Level 2 and 3
		If Not gObjReportValues.ReportId = 65 And Not gObjReportValues.ReportId = 24 And Not gObjReportValues.ReportId = 67 And Not gObjReportValues.ReportId = 76 Then

			'** Group the Second Level
			Call SetGroupCondition(gObjReportValues.GroupByLvl2, vintLocationLevel, vcrxdbFieldDepartMent, vcrxdbFieldLocation, vcrxdbFieldDivision, vcrxdbFieldPKCompany, vcrxdbFieldClientNumber, rcraReportGroups)

			'** Group the Third Level
			Call SetGroupCondition(gObjReportValues.GroupByLvl3, vintDepartmentLevel, vcrxdbFieldDepartMent, vcrxdbFieldLocation, vcrxdbFieldDivision, vcrxdbFieldPKCompany, vcrxdbFieldClientNumber, rcraReportGroups)

		End If

		'** The Case for Group By - none and Sort By - Location
		If gObjReportValues.ReportId = 65 Then

		ElseIf gObjReportValues.GroupByLvl3 = "Company" And gObjReportValues.GroupByLvl2 = "Company" And gObjReportValues.GroupByLvl1 = "Company" Then

			'** These reports have their sortorder for first 3 paths set before any calls to group by fields
			If gObjReportValues.ReportId = 66 Then

				'** For the Last Level ( Department Level ) 
				Call SetGroupConditionSortOrder(vintCompanyLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** For the Second Last Level ( Location Level ) 
				Call SetGroupConditionSortOrder(vintLocationLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** For the First Level ( Company Level )
				Call SetGroupConditionSortOrder(vintDepartmentLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

			ElseIf gObjReportValues.ReportId = 20 Then
				'** For the Last Level ( Department Level ) 
				Call SetGroupConditionSortOrder(vintDepartmentLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
			Else
				'** For the Last Level ( Department Level ) 
				Call SetGroupConditionSortOrder(vintCompanyLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
			End If

		Else
			'** The Case for the Reports were the Level 3 ( Department ) Needs to be sorted by Location - 
			'** Report Names starting with Leavers
			If gObjReportValues.ReportId = 24 Or gObjReportValues.ReportId = 33 Then
				' Report 33 is four-level, so the location index is 3. Report 24 uses the default
				' tier, so it is 1.
				Call SetGroupConditionSortOrder(vintLocationLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** Report Names starting with Dept, Payroll, Costing
			ElseIf gObjReportValues.ReportId = 67 Then

				'** For the Last Level ( Department Level ) 
				Call SetGroupConditionSortOrder(vintCompanyLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** Report Names starting with Employee, BackPay, Sickness
			ElseIf gObjReportValues.ReportId = 64 Or gObjReportValues.ReportId = 69 Or gObjReportValues.ReportId = 8 Then

				'** For the Last Level ( Department Level ) 
				Call SetGroupConditionSortOrder(vintDivisionLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** Report Names starting with Actual
			ElseIf gObjReportValues.ReportId = 24 Then

				'** For the Last Level ( Department Level ) 
				Call SetGroupConditionSortOrder(vintCompanyLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** Group Level 4
			ElseIf gObjReportValues.ReportId = 17 Or gObjReportValues.ReportId = 20 Or gObjReportValues.ReportId = 8 Or gObjReportValues.ReportId = 51 Or gObjReportValues.ReportId = 49 Or gObjReportValues.ReportId = 44 Or gObjReportValues.ReportId = 35 Or gObjReportValues.ReportId = 54 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 39 Or gObjReportValues.ReportId = 25 Or gObjReportValues.ReportId = 13 Or gObjReportValues.ReportId = 7 Or gObjReportValues.ReportId = 32 Or gObjReportValues.ReportId = 31 Or gObjReportValues.ReportId = 16 Or gObjReportValues.ReportId = 7 Or gObjReportValues.ReportId = 27 Or gObjReportValues.ReportId = 71 Or gObjReportValues.ReportId = 77 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 90 Or gObjReportValues.ReportId = 91 Or gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 97 Then
				' The division index is 5 for four-level reports such as 27, 6 for five-level
				' reports such as 35, and 3 for the rest.
				Call SetGroupConditionSortOrder(vintDivisionLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

			ElseIf gObjReportValues.ReportId = 98 Or gObjReportValues.ReportId = 122 Or gObjReportValues.ReportId = 135 Or gObjReportValues.ReportId = 137 Or gObjReportValues.ReportId = 136 Or gObjReportValues.ReportId = 150 Or gObjReportValues.ReportId = 151 Or gObjReportValues.ReportId = 159 Or gObjReportValues.ReportId = 161 Or gObjReportValues.ReportId = 162 Then
				Call SetGroupConditionSortOrder(vintDivisionLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)

				'** 3 Level Report ( Selection : None - Location )
			ElseIf gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 107 Or gObjReportValues.ReportId = 134 Or gObjReportValues.ReportId = 139 Or gObjReportValues.ReportId = 149 Or gObjReportValues.ReportId = 167 Or gObjReportValues.ReportId = 171 Or gObjReportValues.ReportId = 123 Or gObjReportValues.ReportId = 171 Or gObjReportValues.ReportId = 20 Then
				Call SetGroupConditionSortOrder(vintDivisionLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
			End If

		End If

		' Runs after the common grouping and sort order, so for report 135 it sets group 3 from
		' GroupByLvl1 again and then sorts group 4.
		If gObjReportValues.ReportId = 135 And gobjGlobalData.CompanyClientCode Then
			Call SetGroupCondition(gObjReportValues.GroupByLvl1, vintCompanyLevel, vcrxdbFieldDepartMent, vcrxdbFieldLocation, vcrxdbFieldDivision, vcrxdbFieldPKCompany, vcrxdbFieldClientNumber, rcraReportGroups)
			Call SetGroupConditionSortOrder(vintLocationLevel, vcrxdbFieldSortFirst, vcrxdbFieldSortSecond, vcrxdbFieldPKCompany, rcraReportGroups)
		End If

		Exit Function

' Source is renamed only for errors raised by this assembly; errors from other libraries keep
' their own source. The number and description pass through unchanged.
ErrHandler:
		With Err
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "modReports.SetGroupBy"
			End If
			If Err.Number = -2147213279 Then
				Resume Next
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function
	''' <summary>
	''' Sets one group's ConditionField from the GroupByLvl string and may turn on a page break
	''' before the outermost group. Strings other than the four handled change no group. Always
	''' returns True.
	''' </summary>
	Private Function SetGroupCondition(ByVal vstrGroupby As String, ByVal vlngGroupByLevel As Integer, ByVal vcrxdbFieldDepartMent As CrystalDecisions.CrystalReports.Engine.FieldDefinition, ByVal vcrxdbFieldLocation As CrystalDecisions.CrystalReports.Engine.FieldDefinition, ByVal vcrxdbFieldDivision As CrystalDecisions.CrystalReports.Engine.FieldDefinition, ByVal vcrxdbFieldPKCompany As CrystalDecisions.CrystalReports.Engine.FieldDefinition, ByVal vcrxdbFieldClientNumber As CrystalDecisions.CrystalReports.Engine.FieldDefinition, ByRef rcraReportGroups As CrystalDecisions.CrystalReports.Engine.Groups) As Boolean

		'*****************************************************************
		'** Returns:- True (Successful) / False (Unsuccessful)
		'** Arguements:-
		'** 1. Assingnment For This Argument vstrGroupBy String
		'** 2. rcraReportGroups CrystalReportActiveX Collection Group
		'** Desc: Group Header Have been incorporated the following fields
		'** For Location - 2001 Trail Information
		'** For Department - 3600 Division Information
		'** For Pay Unit - 4100 PayUnit Information
		'** For Pay Item - 4100 PayUnit Information with another grouping of PayTerm ( both - PayUnit and PayTerm make a pay item )
		'** Therefore the differrence is the layout of the CrystalReportGroup would be different
		'***********************************************************************

		Dim vblnDepartment As Boolean
		Dim vblnDivision As Boolean
		Dim vblnLocation As Boolean

		Dim vintLoop As Integer
		Dim vintHorizontalSections As Integer

		' Number of group footer sections in the report.
		Dim Count As Integer = 0

		For Each crsection As Section In mobjReport.ReportDefinition.Sections
			If crsection.Kind = CrystalDecisions.Shared.AreaSectionKind.GroupFooter Then
				Count = Count + 1
			End If
		Next

		' For these reports the group index is one lower than the index passed in. Example: report
		' 27 passes company index 2 and group 1 is set. vlngGroupByLevel is ByVal, so the caller's
		' value is unchanged.
		If gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 27 Or gObjReportValues.ReportId = 64 Or gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 134 Or gObjReportValues.ReportId = 20 Then
			vlngGroupByLevel = vlngGroupByLevel - 1
		End If

		'** Decrementing the level integer by One for Groups, These report groups 
		'** have group by level and level in report are inconsistance by one whole level

		'** To provide space for calculated fields
		vintHorizontalSections = vlngGroupByLevel + 2

		vintLoop = mobjReport.ReportDefinition.Areas.Count - 2
		vintLoop = vintLoop - (Count - vlngGroupByLevel)

		'****************************************************************************************************
		'** Comment - Creates a new page before the Level One i.e. the less specifid of the three levels
		'****************************************************************************************************
		If vlngGroupByLevel = 0 Then
			' The section index is the group index plus 2, so for group 0 the page break goes
			' before section 2. The listed reports keep the page setting from their report file.
			If Not gObjReportValues.ReportId = 15 And Not gObjReportValues.ReportId = 35 And Not gObjReportValues.ReportId = 54 And Not gObjReportValues.ReportId = 38 And Not gObjReportValues.ReportId = 39 And Not gObjReportValues.ReportId = 7 And Not gObjReportValues.ReportId = 71 And Not gObjReportValues.ReportId = 83 And Not gObjReportValues.ReportId = 107 And Not gObjReportValues.ReportId = 136 And Not gObjReportValues.ReportId = 93 And Not gObjReportValues.ReportId = 159 Then
				If gobjGlobalData.CurrentCompany.PageThrowSections Then
					' Page breaks between outermost groups follow the company's PageThrowSections
					' setting.
					mobjReport.ReportDefinition.Sections(vintHorizontalSections).SectionFormat.EnableNewPageBefore = True
				Else
					mobjReport.ReportDefinition.Sections(vintHorizontalSections).SectionFormat.EnableNewPageBefore = False
				End If
			End If
		End If

		' For report 69 the level 1 page break is set on section 1, not on the computed section.
		If vlngGroupByLevel = 1 Then
			If gObjReportValues.ReportId = 69 Then
				If gobjGlobalData.CurrentCompany.PageThrowSections Then
					mobjReport.ReportDefinition.Sections(1).SectionFormat.EnableNewPageBefore = True
				Else
					mobjReport.ReportDefinition.Sections(1).SectionFormat.EnableNewPageBefore = False
				End If
			End If
		End If

		'*****************************************************************************************************

		'** Now sets the specific fields depending on the Group By string passed
		Select Case vstrGroupby

			'***********************************************************************************************************
			'** CrystalReportGroup Layout for department
			'***********************************************************************************************************
			Case "Department"
				rcraReportGroups.Item(vlngGroupByLevel).ConditionField = vcrxdbFieldDepartMent
				vblnDepartment = True
			Case "Division"
				'** CrystalReportGroup Layout for Pay Item
				vblnDivision = True
				rcraReportGroups.Item(vlngGroupByLevel).ConditionField = vcrxdbFieldDivision
				'** CrystalReportGroup Layout for Location
			Case "Location"
				rcraReportGroups.Item(vlngGroupByLevel).ConditionField = vcrxdbFieldLocation
				vblnLocation = True
			Case "Company"
				' With client codes on, report 92 groups its company level by client number.
				If gObjReportValues.ReportId = 92 And gobjGlobalData.CompanyClientCode Then
					rcraReportGroups.Item(vlngGroupByLevel).ConditionField = vcrxdbFieldClientNumber
				ElseIf gObjReportValues.GlobalReport Then
					' For these global reports, company grouping by client number always goes to
					' group 0, whatever level was passed.
					If gObjReportValues.ReportId = 35 Or gObjReportValues.ReportId = 93 Or gObjReportValues.ReportId = 15 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 38 Or gObjReportValues.ReportId = 134 Or gObjReportValues.ReportId = 159 Or gObjReportValues.ReportId = 39 Or gObjReportValues.ReportId = 83 Or gObjReportValues.ReportId = 92 Or gObjReportValues.ReportId = 107 Or gObjReportValues.ReportId = 114 Or gObjReportValues.ReportId = 120 Or gObjReportValues.ReportId = 123 Or gObjReportValues.ReportId = 171 Or gObjReportValues.ReportId = 139 Or gObjReportValues.ReportId = 69 Then

						rcraReportGroups.Item(0).ConditionField = vcrxdbFieldClientNumber
					Else
						rcraReportGroups.Item(vlngGroupByLevel).ConditionField = vcrxdbFieldPKCompany
					End If

				ElseIf vlngGroupByLevel = 1 And gObjReportValues.ReportId = 8 Then

					' For these report and level pairs the company grouping is set through the
					' strGroup2 formula, not a ConditionField. The table name in braces must match
					' that report's data source, e.g. "ado" for report 8 and qryReportCalcAudit
					' for report 13.
					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{ado.lngPKCompany}"

				ElseIf vlngGroupByLevel = 1 And gObjReportValues.ReportId = 51 Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{qryReportHoliday.lngPKCompany}"

				ElseIf vlngGroupByLevel = 1 And gObjReportValues.ReportId = 13 Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{qryReportCalcAudit.strCompanyName}"

				ElseIf vlngGroupByLevel = 1 And (gObjReportValues.ReportId = 16 Or gObjReportValues.ReportId = 77) Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{qryReportPayrollLabels.LNGPKCOMPANY}"

				ElseIf vlngGroupByLevel = 1 And gObjReportValues.ReportId = 27 Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{qryReportPayrollSummary.strCompanyName}"

				ElseIf vlngGroupByLevel = 1 And gObjReportValues.ReportId = 96 Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{qryReportEmployeeList.strCompanyName}"

				ElseIf vlngGroupByLevel = 1 And gObjReportValues.ReportId = 49 Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{qryReportPaymentSummary.strCompanyName}"

				ElseIf vlngGroupByLevel = 1 And (gObjReportValues.ReportId = 161 Or gObjReportValues.ReportId = 162) Then

					mobjReport.DataDefinition.FormulaFields.Item("strGroup2").Text = "{ado.strCompanyName}"

				ElseIf (vlngGroupByLevel = 2 And (gObjReportValues.ReportId = 27 Or gObjReportValues.ReportId = 49 Or gObjReportValues.ReportId = 71 Or gObjReportValues.ReportId = 136)) Or (vlngGroupByLevel = 1 And gObjReportValues.ReportId = 7) Then
				ElseIf (vlngGroupByLevel = 2) And (gObjReportValues.ReportId = 71 Or gObjReportValues.ReportId = 136 Or gObjReportValues.ReportId = 96) Then
				ElseIf vlngGroupByLevel = 2 And (gObjReportValues.ReportId = 8 Or gObjReportValues.ReportId = 51 Or gObjReportValues.ReportId = 13 Or gObjReportValues.ReportId = 161) Then
				ElseIf vlngGroupByLevel = 4 And gObjReportValues.ReportId = 162 Then
				ElseIf vlngGroupByLevel = 4 And gObjReportValues.ReportId = 64 Then
				Else
					' The empty branches above leave those groups' conditions as the report file
					' defines them.
					rcraReportGroups.Item(vlngGroupByLevel).ConditionField = vcrxdbFieldPKCompany
				End If
		End Select

		Return True

	End Function

End Module
