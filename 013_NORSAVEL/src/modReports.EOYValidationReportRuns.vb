' Runs the end-of-year (EOY) validation for a company's employees and the reporting helpers built
' around it. EOYValidationP35PartReport checks each selected employee's pays and writes any
' problems as EOYValidation rows through InsertEOYValidation. If there are any, it opens report 89
' through RunEOYValidationReport, then deletes that company's EOYValidation rows, so the rows
' exist only while the report runs. The other routines prepare report data or settings: TempGLCode
' rows built from a recordset, sub-report query names remapped for report 74, printed flags set
' from the WHERE text saved by SetWhereSQLForGlobalReports, and a pay-frequency radio button
' checked. Every routine re-raises errors to its caller after possibly renaming the error Source.
Option Strict Off
Option Explicit On

Imports VELRERIX


Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Partial Module modReports

    ''' <summary>
    ''' Returns True when the company passes or no employees are selected. Returns False when any
    ''' problem row was written and the report was shown, and also when the company lookup fails or
    ''' the Developer configuration is active, because blnOK is then never set.
    ''' </summary>
    Public Function EOYValidationP35PartReport(ByVal vlngPKCompany As Integer,
                                               ByVal vblnShowProgressBar As Boolean,
                                               ByVal vlngPKEmployee As Integer,
                                               ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum,
                                               ByVal vlngWhereLevel1Value As Integer,
                                               ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum,
                                               ByVal vlngWhereLevel2Value As Integer,
                                               ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum,
                                               ByVal vlngWhereLevel3Value As Integer) As Boolean

        Dim blnOK As Boolean

        Dim lngLastWeekMonth As Integer
        Dim lngCount As Integer

        Dim objCompanies As clsCompanys
        Dim objEmployees As clsEmployees

        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objLUPayrollStatuss As clsLUPayrollStatuss
        Dim objPays As clsPays

        Dim blnP46 As Boolean
        Dim objEmployee As clsEmployee
        Dim objEmployeeX As New clsEmployee

        Dim objPay As clsPay
        Dim frmProgress As New frmProgress

        Const PROCEDURE_NAME As String = "modReports.EOYValidationP35PartReport"

        objCompanies = New clsCompanys

        On Error GoTo ErrHandler

        ' The form is shown only when requested; its Maximum is raised to the employee count + 1
        ' once the employees are known.
        If vblnShowProgressBar Then
            frmProgress = New frmProgress
            With frmProgress
                .Show()
                .Text = "EOY Validation"
                .lblInfo.Text = "Validating ..."
                .prgProgress.Minimum = 0
                .prgProgress.Maximum = 100
                .prgProgress.Value = 1
            End With
        End If

        ' In the Developer configuration no validation runs at all, and the function falls through
        ' to return False.
        If Not gobjGlobalData.CurrentConfiguration.Developer Then
            objCompanies = New clsCompanys

            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany,
                                                objCompanies) Then

                objEmployeeX = New clsEmployee

                ' Employees come from one of three sources: a level filter when level 1 is set, a
                ' single employee when vlngPKEmployee is positive, or otherwise every employee
                ' with the company as foreign key. The results of the last two lookups are not
                ' checked; the count test below handles an empty collection.
                If vlngWhereLevel1Field <> qgDisplayLevelsEnum.qgDisplayLevelNone Then

                    objEmployees = New clsEmployees
                    gobjVELRERIX.TorteTecSelectEmployeesForLevel _
                            (vlngPKCompany,
                             True,
                             objEmployees, 0, False, vlngWhereLevel1Field, vlngWhereLevel1Value,
                            vlngWhereLevel2Field, vlngWhereLevel2Value,
                             vlngWhereLevel3Field, vlngWhereLevel3Value, 0)

                Else
                    If vlngPKEmployee > 0 Then
                        objEmployees = New clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees) Then

                        End If

                    Else
                        objEmployees = New clsEmployees
                        If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", vlngPKCompany, objEmployees, "") Then

                        End If
                    End If

                End If

                If objEmployees.Count > 0 Then
                    ' The extra 1 allows for the starting value of 1. The bar only advances for
                    ' QPayMode non-subcontractors, so it may not reach Maximum.
                    If vblnShowProgressBar Then frmProgress.prgProgress.Maximum = objEmployees.Count + 1

                    For Each objEmployee In objEmployees.CollectionObj
                        With objEmployee
                            ' Keeps the UI responsive during a long loop over employees.
                            Application.DoEvents()

                            If vblnShowProgressBar Then frmProgress.lblInfo.Text = "Validate Employee " & .Surname & " " & .Forenames
                            If .QPayMode And Not .Subcontractor Then
                                If vblnShowProgressBar Then frmProgress.prgProgress.Value = frmProgress.prgProgress.Value + 1
                            End If

                            objPays = New clsPays
                            blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(.PKEmployee, objPays)
                            ' Takes the highest TaxWM across all the employee's pays. For example,
                            ' pays with periods 48, 50 and 49 give 50, and no pays give 0.
                            lngLastWeekMonth = 0
                            For Each objPay In objPays.CollectionObj
                                If objPay.TaxWM > lngLastWeekMonth Then
                                    lngLastWeekMonth = objPay.TaxWM
                                End If
                            Next

                            ' Only these three FBI types cause any validation rows to be written;
                            ' for other types every employee passes.
                            If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Or
                              gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Or
                              gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then


                                objLUPayrollStatuss = New clsLUPayrollStatuss
                                blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus",
                                                                         .FKLUPayrollStatus,
                                                                         objLUPayrollStatuss)
                                ' The lookup collections are read from Item(1), the first item.
                                ' Employees whose payroll status is "Left" or "Deceased" are not
                                ' checked.
                                If objLUPayrollStatuss.Item(1).PayrollStatus <> "Left" And
                                    objLUPayrollStatuss.Item(1).PayrollStatus <> "Deceased" Then
                                    If objPays.Count > 0 Then
                                        ' The last item of the pay collection, in the order
                                        ' TorteTecSelectPayForEmployee returns it, must have
                                        ' PayStatus 3; otherwise a "not closed" row is written.
                                        If Not (objPays.Item(objPays.Count).PayStatus = 3) Then
                                            lngCount = lngCount + 1
                                            Call InsertEOYValidation(objEmployee, vlngPKCompany, "Employees is not closed.")
                                            blnOK = False
                                        End If
                                    End If

                                    objLUPayFrequencys = New clsLUPayFrequencys
                                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency",
                                                                             .FKLUPayFrequency,
                                                                             objLUPayFrequencys)

                                    ' Monthly-type frequencies must have reached period 12 and all
                                    ' others period 52. For example, a weekly employee whose last
                                    ' TaxWM is 50 fails because 50 < 52, while a monthly employee
                                    ' at 12 passes. One employee can add two rows, one for not
                                    ' closed and one for this check.
                                    Select Case objLUPayFrequencys.Item(1).PayFrequency
                                        Case "Monthly", "Quarterly",
                                             "Half-Yearly", "Annual"

                                            If lngLastWeekMonth < 12 Then
                                                lngCount = lngCount + 1
                                                Call InsertEOYValidation(objEmployee, vlngPKCompany, "Employee has not been processed to the end of the tax year and may be due a tax rebate.")
                                                blnOK = False
                                            End If
                                        Case Else
                                            If lngLastWeekMonth < 52 Then
                                                lngCount = lngCount + 1
                                                Call InsertEOYValidation(objEmployee, vlngPKCompany, "Employee has not been processed to the end of the tax year and may be due a tax rebate.")
                                                blnOK = False
                                            End If
                                    End Select
                                End If
                            End If
                        End With

                    Next

                    ' lngCount counts rows written, not employees. The report is opened before the
                    ' rows are deleted below, since it reads them.
                    If lngCount > 0 Then
                        Call RunEOYValidationReport(vlngPKCompany)
                        blnOK = False
                    Else
                        If Not gObjReportValues.GlobalReport Then
                            ' The pass message is suppressed for global reports, so runs over many
                            ' companies show no message for each company.
                            Call DisplayInformationMessage(objCompanies.Item(1).CompanyName & " passed EOY Validation")
                        End If
                        blnOK = True
                    End If

                    ' This clears the company's EOYValidation rows after every run with employees,
                    ' whether or not the report was shown.
                    Call gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)
                Else
                    ' A company with no selected employees counts as passing, and no message or
                    ' report is shown.
                    blnOK = True
                End If

            End If
        End If

        If vblnShowProgressBar Then
            frmProgress.Close()
            frmProgress = Nothing
        End If

        EOYValidationP35PartReport = blnOK

        Exit Function
' Errors whose Source is "NORSAVEL" are re-tagged with this procedure's name, and all errors are
' re-raised to the caller. The progress form is closed on this path.
ErrHandler:
        If vblnShowProgressBar AndAlso frmProgress IsNot Nothing Then frmProgress.Close()
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Returns False for an empty tax reference without querying. Otherwise the result depends only
    ''' on the count returned by TorteTecTaxOfficePAYEUnique for this district and reference.
    ''' </summary>
    Public Function IsTaxOfficePAYEUnique(ByVal vlngTaxDistrict As Integer, ByVal vstrTaxRef As String) As Boolean
        Dim lngCount As Integer

        Const PROCEDURE_NAME As String = "modReports.IsTaxOfficePAYEUnique"

        On Error GoTo ErrHandler

        IsTaxOfficePAYEUnique = True

        ' Len of an empty string is 0, so the query is never made for an empty reference.
        If Len(vstrTaxRef) = 0 Then
            IsTaxOfficePAYEUnique = False
            Exit Function
        End If

        IsTaxOfficePAYEUnique = gobjVELRERIX.TorteTecTaxOfficePAYEUnique(vlngTaxDistrict, vstrTaxRef,
                                                                        lngCount)

        ' A count of 0 or 1 is treated as unique, and the Boolean returned by
        ' TorteTecTaxOfficePAYEUnique is overwritten here.
        If lngCount > 1 Then
            IsTaxOfficePAYEUnique = False
        Else
            IsTaxOfficePAYEUnique = True
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Removes every space from the company's TaxRef and saves the company only when that changes
    ''' the value. For example, "12 AB 34" becomes "12AB34" and is saved. The caller's object is
    ''' changed in memory before the update, and the function returns False when no change was
    ''' needed.
    ''' </summary>
    Public Function StripSpaceOutOfPayRef(ByRef vobjCompany As clsCompany) As Boolean

        Dim strTaxRef As String
        Const PROCEDURE_NAME As String = "modReports.StripSpaceOutOfPayRef"

        On Error GoTo ErrHandler

        strTaxRef = Replace(vobjCompany.TaxRef, " ", "")
        ' Comparing before and after avoids a database update when the reference already has no
        ' spaces.
        If vobjCompany.TaxRef <> strTaxRef Then
            vobjCompany.TaxRef = strTaxRef
            StripSpaceOutOfPayRef = gobjVELRERIX.TorteTecUpdateEntity("Company", vobjCompany)
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Rebuilds the TempGLCode table from rstCompanyTotals, one TempGLCode object per row from the
    ''' current cursor position to EOF, tagged with the current report ID. The recordset is left at
    ''' EOF. Assigning True to the Double result gives -1 under VB conversion rules.
    ''' </summary>
    Public Function PopulateTempGLCode(ByVal rstCompanyTotals As ADODB.Recordset) As Double


        Dim blnOK As Boolean
        Dim lngCount As Integer

        Const PROCEDURE_NAME As String = "modReports.PopulateTempGLCode"

        On Error GoTo ErrHandler

        Dim objClsGLCodesEvent As New clsGLCodeEvent

        ' All existing TempGLCode rows are purged first, so each call replaces the table's
        ' contents instead of adding to them.
        blnOK = gobjVELRERIX.TorteTecPurgeEntities("TempGLCode", lngCount)

        ' Indexes are built for the current company before the GL codes are initialised and any
        ' row is inserted.
        objClsGLCodesEvent.BuildIndexes(gobjGlobalData.CurrentCompany.PKCompany)


        'Initialise the GL Codes Object

        objClsGLCodesEvent.InitialiseGLCodes()

        ' Each row's GL code is the text joining of strPos0 through strPos4. For example, "1",
        ' "02", "3", "4", "5" gives "102345".
        While Not rstCompanyTotals.EOF
            Dim strGLCode As String
            Dim objTempGl As clsTempGLCode
            'make up the GLcode from the 5 numbers

            strGLCode = (rstCompanyTotals.Fields("strPos0").Value & rstCompanyTotals.Fields("strPos1").Value & _
                       rstCompanyTotals.Fields("strPos2").Value & rstCompanyTotals.Fields("strPos3").Value & _
                       rstCompanyTotals.Fields("strPos4").Value)

            objTempGl = New clsTempGLCode
            With objTempGl
                objClsGLCodesEvent.GLCodes.Add(strGLCode)
                ' Missing key fields and the pay period become -1, and missing name or text fields
                ' become an empty string, so nulls are never assigned to the properties.
                If IsDBNull(rstCompanyTotals.Fields("lngFKDepartment").Value) Then
                    .FKDepartment = -1
                Else
                    .FKDepartment = rstCompanyTotals.Fields("lngFKDepartment").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("strDepartmentName").Value) Then
                    .DepartmentName = ""
                Else
                    .DepartmentName = rstCompanyTotals.Fields("strDepartmentName").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("lngFKDivision").Value) Then
                    .FKDivision = -1
                Else
                    .FKDivision = rstCompanyTotals.Fields("lngFKDivision").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("strDivisionName").Value) Then
                    .DivisionName = ""
                Else
                    .DivisionName = rstCompanyTotals.Fields("strDivisionName").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("lngFKLocation").Value) Then
                    .FKLocation = -1
                Else
                    .FKLocation = rstCompanyTotals.Fields("lngFKLocation").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("strLocationName").Value) Then
                    .LocationName = ""
                Else
                    .LocationName = rstCompanyTotals.Fields("strLocationName").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("strPayFrequency").Value) Then
                    .PayFrequency = ""
                Else
                    .PayFrequency = rstCompanyTotals.Fields("strPayFrequency").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("strCompanyName").Value) Then
                    .CompanyName = ""
                Else
                    .CompanyName = rstCompanyTotals.Fields("strCompanyName").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("lngPayWM").Value) Then
                    .PayPeriod = -1
                Else
                    .PayPeriod = rstCompanyTotals.Fields("lngPayWM").Value
                End If

                If IsDBNull(rstCompanyTotals.Fields("strTaxYear").Value) Then
                    .TaxYear = ""
                Else
                    .TaxYear = rstCompanyTotals.Fields("strTaxYear").Value
                End If

                .GLCode = strGLCode

                'insert Data
                objClsGLCodesEvent.InsertTempGLCodes(objTempGl, rstCompanyTotals, gObjReportValues.ReportId)
            End With
            ' Without MoveNext the loop would never reach EOF.
            rstCompanyTotals.MoveNext()
        End While
        PopulateTempGLCode = True
        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Opens the same EOY validation report (89) for several companies at once. The companies are
    ''' passed as a string in MultipleCompanies with selection code "50", and the function's result
    ''' is never assigned.
    ''' </summary>
    Public Function RunEOYValidationReportForAllCompanies(ByVal vstrCompanies As String) As Boolean
        Const PROCEDURE_NAME As String = "modReports.RunEOYValidationReportForAllCompanies"

        On Error GoTo ErrHandler

        Dim objReportValues As New clsReportValues

        With objReportValues
            .SelectionCode = "50"
            .MultipleCompanies = vstrCompanies
            .ReportId = 89
            .MultiCompany = True
        End With

        Call InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Opens report 89 for a single company. EOYValidationP35PartReport calls it while that
    ''' company's EOYValidation rows still exist.
    ''' </summary>
    Public Function RunEOYValidationReport(ByVal vlngPKCompany As Integer) As Boolean
        Const PROCEDURE_NAME As String = "modReports.RunEOYValidationReport"

        On Error GoTo ErrHandler

        Dim objReportValues As New clsReportValues

        With objReportValues
            .CompanyId = vlngPKCompany
            .ReportId = 89
        End With

        Call InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Writes one EOYValidation row for an employee and company. The stored description is the
    ''' given text plus " Submission not submitted.", for example "Employees is not closed.
    ''' Submission not submitted.". The function returns whatever the insert returns.
    ''' </summary>
    Public Function InsertEOYValidation(ByVal vobjEmployee As clsEmployee, ByVal vlngPKCompany As Integer, ByVal vstrDescription As String) As Boolean

        Const PROCEDURE_NAME As String = "modReports.InsertEOYValidation"

        On Error GoTo ErrHandler

        Dim objEOYValidation As New clsEOYValidation

        With objEOYValidation
            .FKCompany = vlngPKCompany
            .Description = vstrDescription & " Submission not submitted."
            ' A non-zero length counts as True, so EmployeeName is set only when a surname exists
            ' and has the form "Surname , Forenames".
            If Len(vobjEmployee.Surname) Then
                .EmployeeName = vobjEmployee.Surname & " , " & vobjEmployee.Forenames
            End If

            .EmployeeStaffNo = vobjEmployee.StaffNo
            ' A pay period is recorded only for CIS monthly; for other FBI types PayPeriod keeps
            ' its default.
            If gobjGlobalData.FBIType = modEnums.qgFBIType.qgFBICISMonthly Then
                .PayPeriod = gobjGlobalData.TaxPeriodEnd
            End If

        End With


        InsertEOYValidation = gobjVELRERIX.TorteTecInsertEntity("EOYValidation", objEOYValidation, -1)


        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function


    ''' <summary>
    ''' Only for report 74, rewrites the four company-totals department sub-report query names to
    ''' their department-costing versions through the ByRef parameter. Any other name, or any other
    ''' report, is left unchanged.
    ''' </summary>
    Public Function SetRealSubReportName(ByRef rstrSubReportName As String) As Boolean

        Const PROCEDURE_NAME As String = "modReports.SetRealSubReportName"

        On Error GoTo ErrHandler

        If gObjReportValues.ReportId = 74 Then
            If rstrSubReportName = "qryReportCompanyTotalsDepartmentAdditions" Then
                rstrSubReportName = "qryReportDeptCostingAdditions"
            End If
            If rstrSubReportName = "qryReportCompanyTotalsDepartmentDeductions" Then
                rstrSubReportName = "qryReportDeptCostingDeductions"
            End If
            If rstrSubReportName = "qryReportCompanyTotalsDeptAEO" Then
                rstrSubReportName = "qryReportDeptCostingAEO"
            End If
            If rstrSubReportName = "qryReportCompanyTotalsDepartmentPaymentMethod" Then
                rstrSubReportName = "qryReportDeptCostingPaymentMethod"
            End If
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Marks rows as printed only for global, non-exception reports other than 160, using the WHERE
    ''' text saved by SetWhereSQLForGlobalReports. In every other case it returns False without
    ''' touching the database.
    ''' </summary>
    Public Function UpdatePrintedFlags() As Boolean
        Dim strFlagField As String = ""
        Dim strTable As String = ""
        Dim blnOK As Boolean
        Dim lngRowsAffected As Integer
        Dim strSQL As String

        Const PROCEDURE_NAME As String = "modReports.UpdatePrintedFlags"

        On Error GoTo ErrHandler

        If gObjReportValues.GlobalReport = True And gObjReportValues.ExceptionReport = False And gObjReportValues.ReportId <> 160 Then
            UpdatePrintedFlags = True

            ' The report ID decides which flag is set: the payslip flag on tblPay, the P45 flag on
            ' tblPay, or the P14/P60 flag on tblEmployee. The listed IDs and all others set no
            ' flag.
            Select Case gObjReportValues.ReportId
                Case 15, 35, 38, 39, 83, 92, 93, 107, 114, 120, 123, 139, 159, 171, 175, 176, 177
                    strFlagField = "tblPay.blnPayslipPrinted"
                Case 33, 163
                    strFlagField = "tblPay.blnP45Printed"
                Case 31
                    strFlagField = "tblEmployee.blnP14P60Printed"
                Case 10, 11, 12, 20, 24, 27, 69, 82, 87, 91, 99, 146, 162, 168
                    UpdatePrintedFlags = False
                Case Else
                    UpdatePrintedFlags = False
            End Select


            If UpdatePrintedFlags Then

                strSQL = gObjReportValues.WhereSQL
                ' The saved WHERE text is passed through RemoveSQLClause with "ORDER BY" before it
                ' is used as the filter for the flag update.
                Call RemoveSQLClause(strTable, strSQL, "ORDER BY")

                blnOK = gobjVELRERIX.TorteTecUpatePrintedReportsFlags(strSQL, True, strFlagField,
                                                                     lngRowsAffected)
                ' The result of the update call becomes the function's result.
                UpdatePrintedFlags = blnOK

            Else
                UpdatePrintedFlags = False
            End If
            Exit Function
        End If
        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Saves into gObjReportValues.WhereSQL the part of vstrSQl from the first "WHERE" to the end,
    ''' for later use by UpdatePrintedFlags.
    ''' </summary>
    Public Function SetWhereSQLForGlobalReports(ByVal vstrSQl As String) As Boolean
        Dim lngPOssition As Integer

        Const PROCEDURE_NAME As String = "modReports.SetWhereSQLForGlobalReports"

        On Error GoTo ErrHandler

        lngPOssition = InStr(vstrSQl, "WHERE")

        ' With "SELECT * FROM tblPay WHERE x=1 ORDER BY y" (41 characters, WHERE at 22), Right
        ' takes 41 - 22 + 1 = 20 characters, "WHERE x=1 ORDER BY y". With no WHERE, InStr gives 0
        ' and the whole string is kept. A WHERE inside an earlier subquery would be where the cut
        ' starts.
        gObjReportValues.WhereSQL = Microsoft.VisualBasic.Right(vstrSQl, Len(vstrSQl) - lngPOssition + 1)
        SetWhereSQLForGlobalReports = True

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Checks the radio button matching the pay frequency's name. Buttons 1 to 4 are for weekly,
    ''' 2-weekly, 4-weekly and all monthly-type frequencies. It returns True even when the lookup
    ''' fails or the name matches nothing, in which case no button is changed.
    ''' </summary>
    Public Function SetPayFrequency(ByVal vlngFKLUPayFrequency As Integer, ByRef roptPayFrequency() As System.Windows.Forms.RadioButton) As Boolean
        Dim blnOK As Boolean
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim strPayFrequency As String
        Const PROCEDURE_NAME As String = "modReports.SetPayFrequency"

        On Error GoTo ErrHandler

        objLUPayFrequencys = New clsLUPayFrequencys
        blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objLUPayFrequencys)
        If blnOK Then
            strPayFrequency = objLUPayFrequencys.Item(1).PayFrequency
            ' All four monthly-type frequencies share button 4, the same grouping the EOY check
            ' uses for its period-12 limit.
            Select Case strPayFrequency
                Case Is = "Weekly"
                    roptPayFrequency(1).Checked = True
                Case Is = "2-weekly"
                    roptPayFrequency(2).Checked = True

                Case Is = "4-weekly"
                    roptPayFrequency(3).Checked = True

                Case Is = "Monthly", "Quarterly",
                    "Half-Yearly", "Annual"
                    roptPayFrequency(4).Checked = True
                Case Else
            End Select
        End If

        SetPayFrequency = True

        Exit Function

ErrHandler:
        With Err()
            ' Unlike the other handlers, this one renames the error Source only when it equals the
            ' application's assembly name, not "NORSAVEL".
            If .Source = My.Application.Info.AssemblyName Then
                .Source = PROCEDURE_NAME
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
