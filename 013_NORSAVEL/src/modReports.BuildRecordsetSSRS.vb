' Builds the SQL and the in-memory data set behind a report, and resets the period accumulators
' used for remittance figures. BuildRecordsetSSRS first gathers user choices through dialogs, or
' fixed defaults for automated runs, and runs statutory-payment preparation for some reports. It
' then assembles the statement from stored query text, filters and an ORDER BY built from the
' grouping levels and company sort settings. The statement is filled into a DataSet over the SQL
' connection, the filter part is handed on for global reports, and a non-empty result is published
' through the module field mdsSSRSReport. The method reads and writes the shared gObjReportValues
' and gobjGlobalData objects, restoring several values it changes temporarily.
Imports VELRERIX
Imports PdfSharp
Imports Microsoft.Office.Interop

Partial Module modReports


    ''' <summary>
    ''' Replaces each weekly period collection and monthly array used by the remittance totals with
    ''' empty ones, so figures from an earlier run can't carry over; returns True, or re-raises any
    ''' error with its source renamed to this routine.
    ''' </summary>
    Private Function ResetIRRemittanceArrays() As Boolean

        Const cstrFunctionName As String = "ResetArrays"

        On Error GoTo ErrHandler

        ' Each collection becomes a new clsTaxWeekPeriods instance; the previous instances are
        ' dropped rather than cleared.
        mcolWeeklyIncTx = New clsTaxWeekPeriods
        mcolWeeklyStudl = New clsTaxWeekPeriods
        mcolWeeklyGrsNI = New clsTaxWeekPeriods
        mcolWeeklyNIER = New clsTaxWeekPeriods
        mcolWeeklySSP = New clsTaxWeekPeriods
        mcolWeeklySMPRe = New clsTaxWeekPeriods
        mcolWeeklySAPRe = New clsTaxWeekPeriods
        mcolWeeklyOSPPRe = New clsTaxWeekPeriods
        mcolWeeklyShPLRe = New clsTaxWeekPeriods
        mcolWeeklySMPSAPSPPRe = New clsTaxWeekPeriods
        mcolWeeklySMPCo = New clsTaxWeekPeriods
        mcolWeeklySAPCo = New clsTaxWeekPeriods
        mcolWeeklyOSPPCo = New clsTaxWeekPeriods
        mcolWeeklyASPPCo = New clsTaxWeekPeriods
        mcolWeeklyShPLCo = New clsTaxWeekPeriods
        mcolWeeklySMPSAPSPPCo = New clsTaxWeekPeriods
        mcolWeeklyNIReb = New clsTaxWeekPeriods
        mcolWeeklyNIDedTotal = New clsTaxWeekPeriods
        mcolWeeklySubContractor = New clsTaxWeekPeriods
        mcolWeeklyNIERReb = New clsTaxWeekPeriods

        ' ReDim without Preserve discards the old contents; each array gets an upper bound of 12
        ' (13 elements, indices 0 to 12) and every element starts at its element type's default
        ' value.
        ReDim mdblMonthlyIncTx(12)
        ReDim mdblMonthlyStudl(12)
        ReDim mdblMonthlyTaxCR(12)
        ReDim mdblMonthlyGrsNI(12)
        ReDim mdblMonthlyNIER(12)
        ReDim mdblMonthlySSP(12)
        ReDim mdblMonthlySMPSAPSPPCo(12)
        ReDim mdblMonthlySMPSAPSPPRe(12)
        ReDim mdblMonthlyNIReb(12)
        ReDim mdblMonthlyNIERReb(12)
        ReDim mdblMonthlyNIDedTotal(12)
        ReDim mvarPeriodTotals(12)
        ReDim mdblTaxCreditAdv(12)

        ReDim mdblMonthlySMPCo(12)
        ReDim mdblMonthlySAPCo(12)
        ReDim mdblMonthlyOSPPCo(12)
        ReDim mdblMonthlySHPLCo(12)
        ReDim mdblMonthlySMPRe(12)
        ReDim mdblMonthlySAPRe(12)
        ReDim mdblMonthlyOSPPRe(12)
        ReDim mdblMonthlySHPLRe(12)

        Return True

' Reached only when a statement above raises; when the error came from this assembly its Source is
' replaced with the routine name before the error is raised again to the caller.
ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.ResetIRRemittanceArrays"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Prepares and loads the data for the report named by strQryName and returns True when rows
    ''' were loaded, or for the BACS deductions query whenever the run went ahead.
    ''' vblnSuppressfrmSelection skips the selection dialogs; vblnOrderByGroup and vblnOrderByEmp
    ''' decide whether an ORDER BY is rebuilt, and vblnOrderByField picks table columns rather than
    ''' output column names for the employee sort.
    ''' </summary>
    Public Function BuildRecordsetSSRS(strQryName As String,
                                   vblnSuppressfrmSelection As Boolean,
                                   vblnOrderByGroup As Boolean,
                                   vblnOrderByEmp As Boolean,
                                   vblnOrderByField As Boolean) As Boolean

        Const cstrFunctionName As String = "BuildRecordsetSSRS"

        Dim strSQL As String = ""
        Dim objfrmSelection As New frmSelection
        Dim strWhereSQL As String = ""
        Dim objEndofYear As New VELRERIX.clsEoytotals
        Dim objPays As VELRERIX.clsPays
        Dim strFilterSQL As String = ""
        Dim strOrderBySQL As String = ""
        Dim strHaving As String = ""
        Dim strPasswordSQL As String
        Dim objReportValues As New clsReportValues
        Dim blnBuildIRSubReports As Boolean
        Dim dsSSRSReport As New DataSet
        Dim ObjSSRSAdapter As SqlClient.SqlDataAdapter
        Dim lngLastCompany As Integer
        Dim lngTestCount As Long
        Dim lngRecs As Integer
        Dim lngTotal As Integer
        Dim blnSingleYearReport As Boolean
        Dim blnProceed As Boolean
        Dim strRPIOSql As String
        Dim strRPIOUnionSql1 As String
        Dim strRPIOUnionSql2 As String
        Dim strVarholder As String
        Dim strLoopList As String
        Dim strTmpCompany As String
        Dim lngPeriodStart As Integer
        Dim lngPeriodEnd As Integer

        Dim lngErrCount As Integer
        Dim frmReportSuppression As frmAbsenceTypeReport
        Dim frmCustomisePayslip As frmAdditionDeductionReport
        Dim objFrm As frmAuditTrail

        On Error GoTo ErrHandler

        ' strVarholder starts as the query name but is reused: it becomes the Union2 query name
        ' for union queries and holds the saved tax year inside the employer-liability branch, so
        ' later comparisons against it see those values.
        strVarholder = strQryName
        blnProceed = True

        ' The audit report uses its own dialog instead of the general selection form; in both
        ' cases a cancel clears blnProceed, which skips the data load further down and makes the
        ' function return False.
        If gObjReportValues.ReportId = glng_R59_AUDIT And Not vblnSuppressfrmSelection Then
            objFrm = New frmAuditTrail()
            With objFrm
                .ShowDialog()
                If .Cancelled Then blnProceed = False
            End With
            objFrm = Nothing
        Else
            If Not vblnSuppressfrmSelection And Not gObjReportValues.DummyReport Then
                objfrmSelection.ShowDialog()
                If objfrmSelection.Cancelled Then blnProceed = False
            End If
        End If

        ' For this report the statutory payments are built, end-of-year totals collected into
        ' objEndofYear and written back, all for the current company; CompanyId is saved and put
        ' back afterwards so the report keeps the company it started with.
        If gObjReportValues.ReportId = qgReports.CompanyPayrollStatutoryLiability And blnProceed Then
            'if this is the Auto enrolment EOY report then build it using the common Process or else we have no data!
            lngLastCompany = gObjReportValues.CompanyId
            BuildStatPaymentsRS(gObjReportValues, False, gobjGlobalData.CurrentCompany.PKCompany)
            BuildColEOYTotals(objEndofYear, gobjGlobalData.CurrentCompany.PKCompany)
            UpdateInsertStatutoryValues(objEndofYear, gobjGlobalData.CurrentCompany.PKCompany)
            gObjReportValues.CompanyId = lngLastCompany
        End If

        ' Any font size other than 6 is stored as 10, and the company record is saved with that
        ' size unless reports are hidden.
        If Not gobjGlobalData.HideReports Then
            If gObjReportValues.FontSize = 6 Then
                gobjGlobalData.CurrentCompany.FontSize = 6
            Else
                gobjGlobalData.CurrentCompany.FontSize = 10
            End If
            gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
        End If

        If strQryName = "qryReportPaymentDeductionAnalysis" Then 'should be able to uniquely identify the form name as it doesnt seem toi be captured as part of the process (system ID loaded from qryAccess contains the rec set name)

            ' Automated runs skip the second dialog and set SelectAllAdditionDeductions and each
            ' Show flag to True with empty addition/deduction keys; interactive runs show the
            ' dialog only when the selection form wasn't cancelled.
            If gobjGlobalData.AutomatedReports Then
                With gObjReportValues
                    .SelectAllAdditionDeductions = True
                    .ShowBasicPay = True
                    .ShowSSP = True
                    .ShowSMP = True
                    .ShowSPP = True
                    .ShowSAP = True
                    .ShowASPP = True
                    .ShowShPP = True
                    .ShowStudentLoans = True
                    .ShowTaxCredits = True
                    .PKAddDed = ""
                    .PKLUAEO = ""
                End With
            Else
                If Not objfrmSelection.Cancelled Then
                    'if we run across the selection that cancelled then the whole report is cancelled.
                    frmCustomisePayslip = New frmAdditionDeductionReport
                    frmCustomisePayslip.ShowDialog()
                    frmCustomisePayslip.Close()
                    frmCustomisePayslip = Nothing
                End If
            End If

        ElseIf strQryName = "qryAbsenceByPayPeriod" Then

            ' Same pattern for absence reports: automated runs turn on each absence-type flag,
            ' interactive runs ask for them unless the selection was cancelled.
            If gobjGlobalData.AutomatedReports Then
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
            Else
                If Not objfrmSelection.Cancelled Then
                    'if we run across the selection that cancelled then the whole report is cancelled.
                    frmReportSuppression = New frmAbsenceTypeReport
                    frmReportSuppression.ShowDialog()
                    frmReportSuppression.Close()
                    frmReportSuppression = Nothing
                End If
            End If


        ElseIf strQryName = "qryReportIRRemittance" And blnProceed Then

            ' The statutory payments are built twice, the second time with ExcludeCTCode set; the
            ' flag is cleared straight after so later code sees it off again.
            blnBuildIRSubReports = True
            BuildStatPaymentsRS(gObjReportValues, blnBuildIRSubReports, gobjGlobalData.CurrentCompany.PKCompany)
            gobjGlobalData.ExcludeCTCode = True
            BuildStatPaymentsRS(gObjReportValues, blnBuildIRSubReports, gobjGlobalData.CurrentCompany.PKCompany)
            gobjGlobalData.ExcludeCTCode = False

        End If

        ' Everything below runs only when no dialog was cancelled; otherwise the function returns
        ' False.
        If blnProceed Then

            ' Union reports other than the three absence queries are made of two stored statements
            ' named by the query name plus "Union1" and "Union2"; each is filtered by
            ' BuildReportSQL under its own name and the two are joined with UNION.
            If IsAUnionQuery(strVarholder) Then

                If strVarholder = "qryReportEmployeeAbsenceByDate" Or strVarholder = "qryEmployeeAbsenceByType" Or strVarholder = "qryAbsenceByPayPeriod" Then
                    BuildAbsenceSQL(strQryName, strSQL)
                Else
                    strRPIOSql = strVarholder

                    strVarholder = strRPIOSql & "Union1"
                    strRPIOUnionSql1 = GetSQL(strVarholder, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
                    BuildReportSQL(strRPIOUnionSql1, strVarholder)

                    strVarholder = strRPIOSql & "Union2"
                    strRPIOUnionSql2 = GetSQL(strVarholder, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
                    BuildReportSQL(strRPIOUnionSql2, strVarholder)

                    strSQL = strRPIOUnionSql1 & " UNION " & strRPIOUnionSql2

                End If

            Else

                ' Non-union queries take their stored SQL; the remittance query gets the where
                ' clauses built for codes 77, 95 and 97 appended, the company totals GL code query
                ' is used unfiltered, and every other query goes through BuildReportSQL.
                strSQL = GetSQL(strVarholder, mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

                If strVarholder = "qryReportIRRemittance" Then
                    BuildWhereSQL(strWhereSQL, "77", strSQL)
                    BuildWhereSQL(strWhereSQL, "95", strSQL)
                    BuildWhereSQL(strWhereSQL, "97", strSQL)
                    strSQL = strSQL & strWhereSQL
                ElseIf strVarholder = "qryReportCompanyTotalsGLCode" Then
                Else
                    BuildReportSQL(strSQL, strVarholder)
                End If

            End If

            If gObjReportValues.ExportGalraliaStatutory Then

                ' Cuts the 9 characters "WHERE 1=1" together with the one character before them; a
                ' match at position 0, or no match (IndexOf returns -1), leaves the statement
                ' untouched.
                lngTestCount = strSQL.IndexOf("WHERE 1=1")
                If lngTestCount > 0 Then
                    strSQL = strSQL.Substring(0, lngTestCount - 1) & strSQL.Substring(lngTestCount + 9)
                End If

            End If

            ' For employer liability the statutory data is rebuilt per company: the current user's
            ' rows in the remittance table are deleted first, then each company is built as a
            ' monthly report over periods 1 to 12 of the selected tax year.
            If strVarholder = "qryReportEmployerLiability" Then
                'Call BuildStatPaymentsRS, then delete TALMEVIK_ReportIRRemittance and BuildStatPaymentsRS
                blnSingleYearReport = gObjReportValues.PrintPreview
                strVarholder = gObjReportValues.TaxYear
                BuildRecordsetSSRS = gobjVELRERIX.TorteTecDeleteEntityByFK("ReportIRRemittance", "User", gobjGlobalData.CurrentUser.PKUser)

                ' MultipleCompanies is read as a comma-separated list of company keys; when it is
                ' empty the current company alone is used. The loop ends only once GetNextStr has
                ' consumed the whole list, since nothing else shortens strLoopList.
                If gObjReportValues.MultipleCompanies.Length > 0 Then
                    strLoopList = gObjReportValues.MultipleCompanies
                Else
                    strLoopList = gobjGlobalData.CurrentCompany.PKCompany
                End If

                'Store this, as we need to loop round for each tax year using a tax year of last year, this will be used when the process is run against a year of 2018-19

                lngPeriodStart = gObjReportValues.TaxPeriodStart
                lngPeriodEnd = gObjReportValues.TaxPeriodEnd

                While strLoopList.Length

                    strTmpCompany = GetNextStr(strLoopList, ",")
                    ' A fresh clsReportValues per company, instead of gObjReportValues, leaves the
                    ' global settings untouched while the loop runs.
                    objReportValues = New clsReportValues()

                    With objReportValues
                        'this needs to be on a monthly basis, and report is cumulative, so must run it for the whole year

                        .CompanyId = CInt(strTmpCompany)
                        .ReportId = 18
                        ' The tax year is the first four characters of the year the user selected,
                        ' the year it starts in.
                        .TaxYear = LeftString(strVarholder, 4)
                        .TaxPeriodStart = 1
                        .TaxPeriodEnd = 12
                        .PayFrequency = "Monthly"

                    End With

                    ' The connection is set up again for each company before its statutory
                    ' payments are built with the sub-report flag on.
                    SetUpConnection()
                    BuildStatPaymentsRS(objReportValues, True, strTmpCompany)
                    objReportValues = Nothing

                End While

                'Reset original variable values

                gObjReportValues.TaxPeriodStart = lngPeriodStart
                gObjReportValues.TaxPeriodEnd = lngPeriodEnd
                ' ReportId is set to the employer-liability constant rather than to a saved value,
                ' and strVarholder gives TaxYear back its full selected text after the loop used
                ' only its first four characters.
                gObjReportValues.ReportId = glng_R170_EMPLOYER_LIABILITY
                gObjReportValues.PrintPreview = blnSingleYearReport
                gObjReportValues.TaxYear = strVarholder

            End If

            ' Some report types need helper tables filled before the data is read: the P14/P60
            ' table for the 'all' variants, and the addition, deduction and pension tables for the
            ' payslip variants.
            Select Case gObjReportValues.ReportId

                Case qgReports.AllP14s, qgReports.AllP60s, qgReports.P14sPanelAll, qgReports.P60sPanelAll

                    PopulateP14P60Table()


                Case qgReports.PayslipsAll, qgReports.PayslipsPanelAll, qgReports.PayslipChequesAll

                    'no point in calling these when there are no payslips...
                    PopulatePayslipAdditionTable()
                    PopulatePayslipDeducionTable()
                    PopulatePayslipPensionTable()

            End Select

            ' Any ORDER BY already in the statement is removed so the rebuilt one is the only sort
            ' clause.
            If vblnOrderByGroup Or vblnOrderByEmp Then
                'if these calls exist then remove them from the sql and prepare the sort order.
                Call RemoveSQLClause(strWhereSQL, strSQL, "ORDER BY")
                strOrderBySQL = " ORDER BY "
            End If

            ' Each grouping level adds its sort column followed by a comma. Company adds client
            ' number and name; level 2 skips Company when the name is already listed, and level 3
            ' looks for the number/name pair and adds only the name. Example: levels Department,
            ' Company, Location give " ORDER BY
            ' tblDepartment.strDepartmentName,tblCompany.strClientNumber,tblCompany.strCompanyName,tblLocation.strLocationName,"
            ' and the employee columns then follow the trailing comma.
            If vblnOrderByGroup Then
                Select Case gObjReportValues.GroupByLvl1
                    Case "Company"
                        strOrderBySQL = strOrderBySQL & "tblCompany.strClientNumber,tblCompany.strCompanyName,"

                    Case "Department"
                        strOrderBySQL = strOrderBySQL & "tblDepartment.strDepartmentName,"

                    Case "Division"
                        strOrderBySQL = strOrderBySQL & "tblDivision.strDivisionName,"

                    Case "Location"
                        strOrderBySQL = strOrderBySQL & "tblLocation.strLocationName,"

                End Select
                Select Case gObjReportValues.GroupByLvl2
                    Case "Company"
                        If InStr(strOrderBySQL, "tblCompany.strCompanyName", vbBinaryCompare) = 0 Then strOrderBySQL = strOrderBySQL & "tblCompany.strClientNumber,tblCompany.strCompanyName,"

                    Case "Department"
                        strOrderBySQL = strOrderBySQL & "tblDepartment.strDepartmentName,"

                    Case "Division"
                        strOrderBySQL = strOrderBySQL & "tblDivision.strDivisionName,"

                    Case "Location"
                        strOrderBySQL = strOrderBySQL & "tblLocation.strLocationName,"

                End Select
                Select Case gObjReportValues.GroupByLvl3
                    Case "Company"
                        If InStr(strOrderBySQL, "tblCompany.strClientNumber,tblCompany.strCompanyName", vbBinaryCompare) = 0 Then strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName,"

                    Case "Department"
                        strOrderBySQL = strOrderBySQL & "tblDepartment.strDepartmentName,"

                    Case "Division"
                        strOrderBySQL = strOrderBySQL & "tblDivision.strDivisionName,"

                    Case "Location"
                        strOrderBySQL = strOrderBySQL & "tblLocation.strLocationName,"

                End Select

                ' The built clause reaches strSQL only inside this block, so grouping without
                ' employee ordering leaves the statement with no ORDER BY.
                If vblnOrderByEmp Then
                    ' With vblnOrderByField the sort uses table columns chosen by SortByStaffName,
                    ' ending in lngPKEmployee so equal names or numbers keep a fixed order;
                    ' otherwise it uses the output columns strEmpStaffNo or strEmpName, chosen by
                    ' SortByStaffNumber.
                    If vblnOrderByField Then
                        If gobjGlobalData.CurrentCompany.SortByStaffName Then
                            strOrderBySQL = strOrderBySQL & " tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.lngPKEmployee"
                        Else
                            strOrderBySQL = strOrderBySQL & " tblEmployee.strStaffNo, tblEmployee.lngPKEmployee"
                        End If

                    Else
                        If gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                            'need to order by the stocked field - otherwise you get an error message about
                            'Union quesries and aggregate functions
                            strOrderBySQL = strOrderBySQL & " strEmpStaffNo "
                        Else
                            'need to order by the stocked field - otherwise you get an error message about
                            'Union quesries and aggregate functions
                            strOrderBySQL = strOrderBySQL & " strEmpName "
                        End If
                    End If

                    ' Payslip reports add lngTaxWm as the final key, so one employee's several
                    ' payslips come out in that column's order.
                    If gObjReportValues.ReportId = qgReports.PayslipsAll Or gObjReportValues.ReportId = qgReports.PayslipsPanelAll Or
                        gObjReportValues.ReportId = qgReports.PayslipChequesAll Then
                        strOrderBySQL = strOrderBySQL & " , lngTaxWm "
                    End If

                    strSQL = strSQL & strOrderBySQL
                End If

            Else
                ' Without grouping, each employee sort option is preceded by the company name, so
                ' rows are ordered by company first.
                If vblnOrderByEmp Then
                    If vblnOrderByField Then
                        If gobjGlobalData.CurrentCompany.SortByStaffName Then
                            strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName, tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.lngPKEmployee"
                        Else
                            strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName, tblEmployee.strStaffNo, tblEmployee.lngPKEmployee"
                        End If
                    Else
                        If gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                            strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName,strEmpStaffNo "

                        Else
                            strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName,strEmpName "
                        End If
                    End If
                    strSQL = strSQL & strOrderBySQL
                End If
            End If

            'treat alberta connection separately, because it isnt in ADO 

            If Not SetUpSQLConnection() Then
                'no connection to the alberta db. 
                SQLConnectToDB()
                ' If the first connection setup reports failure, SQLConnectToDB is called and
                ' setup is tried a second time.
                SetUpSQLConnection()
            End If

            ' FillSchema first creates a table named after the query with the source's column
            ' types and keys, then Fill loads the rows into it; as the DataSet starts empty,
            ' Tables(0) below is this table.
            ObjSSRSAdapter = New SqlClient.SqlDataAdapter(strSQL, mcnnSQLQGold)

            'Populate the dataset and give it a name
            ObjSSRSAdapter.FillSchema(dsSSRSReport, Data.SchemaType.Source, strQryName)
            ObjSSRSAdapter.Fill(dsSSRSReport, strQryName)

            mcnnSQLQGold.Close()

            ' For the remittance query strSQL is reduced to a bare filter: the WHERE is stripped,
            ' the clauses for codes 50 and 95 are rebuilt, and the result is prefixed with "WHERE
            ' 1 = 1 " before SetWhereSQLForGlobalReports receives it; every other query passes its
            ' full statement.
            If strQryName = "qryReportIRRemittance" Then
                Call RemoveSQLClause(strWhereSQL, strSQL, "Where")
                Call BuildWhereSQL(strWhereSQL, "50", strWhereSQL)
                Call BuildWhereSQL(strWhereSQL, "95", strSQL)

                strSQL = "WHERE 1 = 1 " & strWhereSQL
            End If
            SetWhereSQLForGlobalReports(strSQL)

            If strQryName = "qryReportPayslip" Or strQryName = "qryReportMacProPayslip" Then


                strOrderBySQL = "ORDER BY "
                Select Case gObjReportValues.GroupByLvl1
                    Case "Company"
                        strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName,"

                    Case "Department"
                        strOrderBySQL = strOrderBySQL & "tblDepartment.strDepartmentName,"

                    Case "Division"
                        strOrderBySQL = strOrderBySQL & "tblDivision.strDivisionName,"

                    Case "Location"
                        strOrderBySQL = strOrderBySQL & "tblLocation.strLocationName,"
                End Select
                Select Case gObjReportValues.GroupByLvl2
                    Case "Company"
                        If InStr(strOrderBySQL, "tblCompany.strCompanyName", vbBinaryCompare) = 0 Then strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName,"

                    Case "Department"
                        strOrderBySQL = strOrderBySQL & "tblDepartment.strDepartmentName,"

                    Case "Division"
                        strOrderBySQL = strOrderBySQL & "tblDivision.strDivisionName,"

                    Case "Location"
                        strOrderBySQL = strOrderBySQL & "tblLocation.strLocationName,"
                End Select
                Select Case gObjReportValues.GroupByLvl3
                    Case "Company"
                        If InStr(strOrderBySQL, "tblCompany.strCompanyName", vbBinaryCompare) = 0 Then strOrderBySQL = strOrderBySQL & "tblCompany.strCompanyName,"

                    Case "Department"
                        strOrderBySQL = strOrderBySQL & "tblDepartment.strDepartmentName,"

                    Case "Division"
                        strOrderBySQL = strOrderBySQL & "tblDivision.strDivisionName,"

                    Case "Location"
                        strOrderBySQL = strOrderBySQL & "tblLocation.strLocationName,"
                End Select


                If vblnOrderByField Then
                    If gobjGlobalData.CurrentCompany.SortByStaffName Then
                        strOrderBySQL = strOrderBySQL & " tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.lngPKEmployee"
                    Else
                        strOrderBySQL = strOrderBySQL & " tblEmployee.strStaffNo, tblEmployee.lngPKEmployee"
                    End If
                Else
                    If gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                        strOrderBySQL = strOrderBySQL & "strEmpStaffNo, "
                    Else
                        strOrderBySQL = strOrderBySQL & "strEmpName, "
                    End If
                End If


                ' When client codes are set, an update copies each company's client number into
                ' strEmailPassword for companies that have both a client number and an email
                ' address, limited by the code-50 filter when one exists. strHaving becomes "
                ' where " when no filter came back; otherwise " and " is added to join the fixed
                ' conditions.
                If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then

                    BuildWhereSQL(strHaving, "50", strWhereSQL)

                    If strHaving = "" Then
                        strHaving = " where "
                    Else
                        strHaving = strHaving & " and "
                    End If

                    strPasswordSQL = "UPDATE tblCompany SET tblCompany.strEmailPassword = [tblCompany].[strClientNumber]" & strHaving & " [tblCompany].[strClientNumber] <> '' and tblcompany.strEmailAddress <> ''"
                    Call gobjVELRERIX.TorteTecUpdateCompanyPassword(strPasswordSQL, lngRecs)

                End If

            End If 'if is qryReportPayslip

            ' Only a non-empty result replaces mdsSSRSReport; with no rows the previous data set
            ' stays in place and the function reports False.
            If dsSSRSReport.Tables(0).Rows.Count > 0 Then
                mdsSSRSReport = dsSSRSReport
                BuildRecordsetSSRS = True
            Else
                BuildRecordsetSSRS = False
            End If

            If BuildRecordsetSSRS Then
                ' Cheque numbers are handed out from FirstChequeNumber in employee order. Example:
                ' FirstChequeNumber 100 and three pays read in turn give cheques 100, 101 and 102
                ' and leave FirstChequeNumber at 103. A pay whose entity can't be selected gets no
                ' number and doesn't advance the counter.
                If strQryName = "qryReportPayslipCheque2" And gObjReportValues.FirstChequeNumber > 0 Then
                    'then need to set up cheque numbers to be passed back to the user.
                    mrstSubReportData = New ADODB.Recordset
                    If gobjGlobalData.CurrentCompany.SortByStaffName Then

                        strSQL = strSQL & " ORDER BY tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.lngPKEmployee"
                    Else
                        strSQL = strSQL & " ORDER BY tblEmployee.strStaffNo, tblEmployee.lngPKEmployee"
                    End If

                    mrstSubReportData.LockType = ADODB.LockTypeEnum.adLockReadOnly

                    ' From here the return value is the outcome of this select rather than the row
                    ' check above.
                    BuildRecordsetSSRS = gobjVELRERIX.TorteTecSelectRecordset(strSQL, mrstSubReportData, ADODB.LockTypeEnum.adLockReadOnly)
                    mrstSubReportData.MoveFirst()

                    While Not mrstSubReportData.EOF
                        objPays = New VELRERIX.clsPays

                        If gobjVELRERIX.TorteTecSelectEntity("Pay", CInt(mrstSubReportData.Fields("lngPKPay").Value), objPays) Then
                            objPays.Item(1).ChequeNumber = gObjReportValues.FirstChequeNumber
                            gObjReportValues.FirstChequeNumber = gObjReportValues.FirstChequeNumber + 1
                            If gobjVELRERIX.TorteTecUpdateEntity("Pay", objPays.Item(1)) Then
                                'then it is updated ok - so don't bother doing anything else
                            End If
                        End If
                        mrstSubReportData.MoveNext()
                    End While
                End If
            End If

            ' The BACS deductions query reports True whenever this block ran, even with no rows.
            If strQryName = "qryReportBACSListDeductions" Then
                BuildRecordsetSSRS = blnProceed
            End If


        Else
            BuildRecordsetSSRS = False

        End If

        ' Mirrors the condition under which the selection form was shown; for the audit report the
        ' form is not closed here because its own dialog was used instead.
        If Not vblnSuppressfrmSelection And Not gObjReportValues.DummyReport Then
            If gObjReportValues.ReportId <> glng_R59_AUDIT Then
                objfrmSelection.Close()
                objfrmSelection = Nothing
            End If
        End If

        ' Keeps normal completion from running into the error handler.
        Exit Function

ErrHandler:
        With Err
            ' A server-cursor error is retried: each time the code spins through 300000 DoEvents
            ' calls as a pause, then Resume re-runs the failing statement. Errors 1 to 9 retry
            ' silently, the 10th warns the user before retrying, and the 11th reports failure and
            ' returns False. lngErrCount counts across the whole call, not per statement.
            If InStr(Err.Description, "A server cursor cannot be opened on the given statement or statements", vbBinaryCompare) > 0 Then
                For lngTotal = 1 To 300000
                    System.Windows.Forms.Application.DoEvents()
                Next
                lngErrCount = lngErrCount + 1
                If lngErrCount < 10 Then Resume
                If lngErrCount = 10 Then
                    DisplayWarningMessage(Err.Description & vbNewLine & "Click OK to try to open connection again.")
                    Resume
                End If
                If lngErrCount > 10 Then
                    DisplayWarningMessage(Err.Description & vbNewLine & "Failed to open report.")
                    BuildRecordsetSSRS = False
                    Exit Function
                End If
            End If
            ' Every other error is raised again to the caller, with Source renamed when it came
            ' from this assembly.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.BuildRecordset"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
