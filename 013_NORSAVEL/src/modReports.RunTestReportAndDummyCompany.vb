' Sets up Crystal Reports grouping and related report settings, and runs a test report against
' throwaway records. Most of the state is shared through the global gObjReportValues.
' SaveAdditionDeductionValues stores the subreport flags there, and ContinueSubReport reads them
' back later, so the save must happen first. OutputEmployeeReport builds a fresh settings object
' from the main window's tree selection and hands it to InitReport or RunReportDll. RunTestReport
' creates a contact, then a company, employee, pay and pay NI record, each feeding its new key to
' the next. It runs the report on them, then restores the global settings and deletes the records,
' on both the normal and the error path.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports DORVAVO
Imports BRASAVEL
Imports NORMEVEX
Imports TelreNia1718
Imports BELDAVO
Imports NorteTor
Imports SysaVio
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports SolviDex
Imports EvlaLio
Imports QuataFen
Imports BackupAndRestore1718

Partial Module modReports

#Region "Report Group By Code"

    ''' <summary>
    ''' Re-points the employee-level grouping of the loaded report (mobjReport) to staff name or
    ''' staff number, following the current company's sort flags. Report 66 is handled first and
    ''' returns early, so company sort flags never affect it. Some report ids are regrouped by
    ''' rewriting the text of a strGroupN formula to a Crystal field reference. Others are regrouped
    ''' by replacing the ConditionField of one entry in the Groups collection. Report ids that are
    ''' not listed are left unchanged.
    ''' </summary>
    Private Function SetGroupConditionSortOrder(ByVal vlngGroupByLevel As Integer, ByVal vcrxdbfieldStaffNo As FieldDefinition, _
          ByVal vcrxdbfieldName As FieldDefinition, _
          ByVal vcrxdbFieldPKCompany As FieldDefinition, ByRef rcraReportGroups As Groups) As Boolean
        Dim mobjReportGroup As CrystalDecisions.CrystalReports.Engine.Group
        Dim mstrConditionField As String
        Dim strConditionHead As String
        ' vlngGroupByLevel only matters for report 66; for example, level 2 builds "GF2" here and
        ' "GH2" below.
        strConditionHead = "GF" & CStr(vlngGroupByLevel)
        mstrConditionField = "GH" & CStr(vlngGroupByLevel)

        Select Case gObjReportValues.ReportId
            Case 66
                ' Every group of report 66 is checked, and a group can be re-pointed to the
                ' company key by either test.
                For Each mobjReportGroup In rcraReportGroups
                    Dim groupCondition As Integer
                    groupCondition = mobjReportGroup.GroupOptions.Condition
                    If groupCondition.ToString = mstrConditionField Then
                        ' set the condition field for the Group On text
                        mobjReportGroup.ConditionField = vcrxdbFieldPKCompany
                    End If

                    groupCondition = mobjReportGroup.GroupOptions.Condition
                    If groupCondition.ToString = strConditionHead Then
                        ' set the condition field for the Footer text
                        mobjReportGroup.ConditionField = vcrxdbFieldPKCompany
                    End If

                Next
                ' The early return keeps report 66 out of the staff name and staff number handling
                ' below.
                Return True
        End Select

        ' SortByStaffName is checked first, so it wins when both flags are set. When neither flag
        ' is set, no grouping changes.
        If gobjGlobalData.CurrentCompany.SortByStaffName = True Then
            Select Case gObjReportValues.ReportId
                Case 64
                    ' The ";1" suffix is Crystal's naming for a stored procedure result set, so
                    ' the field reference must keep it to resolve.
                    mobjReport.DataDefinition.FormulaFields("strGroup5").Text = "{qryReportPayslipSummary;1.STREMPNAME}"
                Case 27
                    mobjReport.DataDefinition.FormulaFields("strGroup5").Text = "{qryReportPayrollSummary.STREMPNAME}"
                Case 69
                    ' The Item index picks a fixed position in this report's Groups collection, so
                    ' it must match the report layout. An index past the end of the collection
                    ' raises an error.
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldName
                Case 83
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldName
                Case 24
                    rcraReportGroups.Item(1).ConditionField = vcrxdbfieldName
                Case 38
                    rcraReportGroups.Item(5).ConditionField = vcrxdbfieldName
                Case 15
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldName
                Case 8
                    ' Reports 8, 7, 161 and 162 read from a table named "ado" in their formulas,
                    ' unlike the query-named sources used elsewhere.
                    mobjReport.DataDefinition.FormulaFields("strGroup3").Text = "{ado.STREMPNAME}"
                Case 135
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 39
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 93
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 92
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 123
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 171
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 149
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 159
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 134
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldName
                Case 35
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 107
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldName
                Case 20
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldName
                Case 84
                    ' Reports 84 and 138 regroup their first group rather than a deeper level.
                    rcraReportGroups.Item(0).ConditionField = vcrxdbfieldName
                Case 16
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{qryReportPayrollLabels.STREMPNAME}"
                Case 77
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{qryReportPayrollLabels.STREMPNAME}"
                Case 49
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{qryReportPaymentSummary.STREMPNAME}"
                Case 161
                    mobjReport.DataDefinition.FormulaFields("strGroup4").Text = "{ado.strEmpName}"
                Case 162
                    mobjReport.DataDefinition.FormulaFields("strGroup5").Text = "{ado.strEmpName}"
                Case 32
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 33
                    rcraReportGroups.Item(2).ConditionField = vcrxdbfieldName
                Case 7
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{ado.STREMPNAME}"
                Case 86
                    rcraReportGroups.Item(1).ConditionField = vcrxdbfieldName
                Case 81
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 51
                    mobjReport.DataDefinition.FormulaFields("strGroup3").Text = "{qryReportHoliday.STREMPNAME}"
                Case 101
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 102
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 104
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 44
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 71
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 97
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 136
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 137
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldName
                Case 138
                    rcraReportGroups.Item(0).ConditionField = vcrxdbfieldName
            End Select
        ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber = True Then
            ' This list mirrors the staff name list case for case. A report id added to one list
            ' needs a matching entry in the other, or it will regroup under only one sort setting.
            Select Case gObjReportValues.ReportId
                Case 64
                    mobjReport.DataDefinition.FormulaFields("strGroup5").Text = "{qryReportPayslipSummary;1.strEmpStaffNo}"

                Case 27
                    mobjReport.DataDefinition.FormulaFields("strGroup5").Text = "{qryReportPayrollSummary.strEmpStaffNo}"
                Case 69
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldStaffNo
                Case 83
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldStaffNo
                Case 24
                    rcraReportGroups.Item(1).ConditionField = vcrxdbfieldStaffNo
                Case 38
                    rcraReportGroups.Item(5).ConditionField = vcrxdbfieldStaffNo
                Case 15
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldStaffNo
                Case 8
                    mobjReport.DataDefinition.FormulaFields("strGroup3").Text = "{ado.strEmpStaffNo}"
                Case 135
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 39
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 93
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 92
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 123
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 171
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 149
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 159
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 134
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldStaffNo
                Case 35
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 107
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldStaffNo
                Case 20
                    rcraReportGroups.Item(4).ConditionField = vcrxdbfieldStaffNo
                Case 84
                    rcraReportGroups.Item(0).ConditionField = vcrxdbfieldStaffNo
                Case 16
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{qryReportPayrollLabels.strEmpStaffNo}"
                Case 77
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{qryReportPayrollLabels.strEmpStaffNo}"
                Case 49
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{qryReportPaymentSummary.strEmpStaffNo}"
                Case 161
                    mobjReport.DataDefinition.FormulaFields("strGroup4").Text = "{ado.strEmpStaffNo}"
                Case 162
                    mobjReport.DataDefinition.FormulaFields("strGroup5").Text = "{ado.strEmpStaffNo}"
                Case 32
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 33
                    rcraReportGroups.Item(2).ConditionField = vcrxdbfieldStaffNo
                Case 7
                    mobjReport.DataDefinition.FormulaFields("strGroup2").Text = "{ado.strEmpStaffNo}"
                Case 86
                    rcraReportGroups.Item(1).ConditionField = vcrxdbfieldStaffNo
                Case 81
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 51
                    ' Report 51 here changes group 3 as well as the strGroup3 formula, while the
                    ' staff name branch changes only the formula.
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                    mobjReport.DataDefinition.FormulaFields("strGroup3").Text = "{qryReportHoliday.strEmpStaffNo}"
                Case 101
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 102
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 104
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 44
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 71
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 97
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 136
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 137
                    rcraReportGroups.Item(3).ConditionField = vcrxdbfieldStaffNo
                Case 138
                    rcraReportGroups.Item(0).ConditionField = vcrxdbfieldStaffNo
            End Select
        End If
        ' Always True, so callers cannot tell from the result whether the report id matched a
        ' case.
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Copies the caller's subreport choices into gObjReportValues so that ContinueSubReport can
    ''' consult them when the report runs. Note that SAP comes before SPP in the parameter order and
    ''' ShPP comes last. The two key strings are passed ByRef but are only read here. The function
    ''' always returns True.
    ''' </summary>
    Public Function SaveAdditionDeductionValues(ByVal vblnSelectAllAdditionDeductions As Boolean, _
        ByVal vblnShowBasicPay As Boolean, _
        ByVal vblnShowSSP As Boolean, _
        ByVal vblnShowSMP As Boolean, _
        ByVal vblnShowSAP As Boolean, _
        ByVal vblnShowSPP As Boolean, _
        ByVal vblnShowStudentLoans As Boolean, _
        ByVal vblnShowTaxCredits As Boolean, _
        ByRef rstrPKAddDed As String, _
        ByRef rstrPKLUAEO As String, _
        ByVal vblnShowShPP As Boolean) As Boolean

        With gObjReportValues
            .SelectAllAdditionDeductions = vblnSelectAllAdditionDeductions
            .ShowBasicPay = vblnShowBasicPay
            .ShowSSP = vblnShowSSP
            .ShowSMP = vblnShowSMP
            .ShowSPP = vblnShowSPP
            .ShowSAP = vblnShowSAP
            ' ASPP is never taken from the caller, so ContinueSubReport always skips the ASPP
            ' subreport.
            .ShowASPP = False
            .ShowShPP = vblnShowShPP
            .ShowStudentLoans = vblnShowStudentLoans
            .ShowTaxCredits = vblnShowTaxCredits
            .PKAddDed = rstrPKAddDed
            .PKLUAEO = rstrPKLUAEO
        End With

        Return True
    End Function

#Region "Continue Subreports"

    ''' <summary>
    ''' Decides whether a named payment and deduction analysis subreport should be processed, using
    ''' the flags that SaveAdditionDeductionValues stored. Only an exact name match can turn a
    ''' subreport off. For example, "qryReportPaymentDeductionAnalysisSSP" with ShowSSP False gives
    ''' False. Any unlisted name gives True.
    ''' </summary>
    Public Function ContinueSubReport(ByVal vstrSubReportName As String) As Boolean
        ContinueSubReport = True
        With gObjReportValues
            Select Case vstrSubReportName
                Case "qryReportPaymentDeductionAnalysisBasicPay"
                    If .ShowBasicPay = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisSSP"
                    If .ShowSSP = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisSMP"
                    If .ShowSMP = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisSAP"
                    If .ShowSAP = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisSPP"
                    If .ShowSPP = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisASPP"
                    If .ShowASPP = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisSHPP"
                    If .ShowShPP = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisStudentLoan"
                    If .ShowStudentLoans = False Then ContinueSubReport = False
                Case "qryReportPaymentDeductionAnalysisTaxCredits"
                    If .ShowTaxCredits = False Then ContinueSubReport = False
                Case Else
                    ContinueSubReport = True
            End Select
        End With
    End Function

#End Region

    ''' <summary>
    ''' Runs report vlngReportId for whatever is selected in the main window's company tree. It uses
    ''' a new settings object rather than the global one, so the global selection is not disturbed.
    ''' Errors are re-raised to the caller after the source is relabelled.
    ''' </summary>
    Public Function OutputEmployeeReport(ByVal vlngReportId As Integer) As Boolean

        Dim tvwCompany As New TreeView
        Dim rtsetReport As New DataSet
        Dim frmMainLocal As System.Windows.Forms.FormCollection
        Dim mobjReportValues As clsReportValues

        On Error GoTo ErrorTrap

        mobjReportValues = New clsReportValues()

        With mobjReportValues
            frmMainLocal = System.Windows.Forms.Application.OpenForms
            ' The tree is found by name through frmMain, fraTreeView and tvwCompany. If any name
            ' is missing, the lookup yields Nothing and the next member access raises an error,
            ' which ErrorTrap passes on.
            tvwCompany = frmMainLocal.Item("frmMain").Controls.Item("fraTreeView").Controls.Item("tvwCompany")

            ' Node names are told apart by their first three characters. A node starting with
            ' "Com" sets only CompanyId, one starting with "Emp" sets only EmployeeId, and any
            ' other prefix sets neither. A name shorter than three characters, or no selected
            ' node, raises an error.
            Select Case tvwCompany.SelectedNode.Name.Substring(0, 3)
                Case "Com"
                    .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
                Case "Emp"
                    .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            End Select

            .ReportId = vlngReportId
        End With

        ' The SSRS choice comes from the global settings, not from the local object built above.
        If gObjReportValues.SSRS Then
            mobjReportValues.SSRS = True
            ' This path passes only the report id and an empty DataSet. The company or employee id
            ' set above reaches only the InitReport path.
            RunReportDll(mobjReportValues.ReportId, rtsetReport, False, Nothing)
        Else
            InitReport(mobjReportValues, Nothing)
        End If
        mobjReportValues = Nothing

        Return True

' Reached only on error, because the normal path returns first. The source is renamed only when
' the error came from this assembly, so errors from other libraries keep their own source.
ErrorTrap:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.OutputEmployeeReport"
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Runs the report selected in gObjReportValues.ReportId against a freshly created chain of
    ''' dummy records, with print preview off. Each create call runs only when the previous one
    ''' returned True. Keys for steps that never ran stay 0 and are still passed to
    ''' DeleteDummyRecords. lngPKEmployeeYTD is never assigned here, so it always reaches the delete
    ''' as 0.
    ''' </summary>
    Public Function RunTestReport() As Boolean

        Dim lngSavedEmployeeId As Integer
        Dim lngSavedCompanyId As Integer
        Dim lngPKContact As Integer
        Dim lngPKCompany As Integer
        Dim lngPKEmployee As Integer
        Dim lngPKPay As Integer
        Dim lngPKPayNI As Integer
        Dim lngEmployeeBF As Integer
        Dim lngPKEmployeeYTD As Integer = 0

        Dim objReportValues As clsReportValues

        On Error GoTo ErrorTrap

        ' get the running company and employee
        lngSavedEmployeeId = gObjReportValues.EmployeeId
        ' The ids are saved before anything changes so that both exits can put them back.
        lngSavedCompanyId = gObjReportValues.CompanyId

        ' A failure at any step skips the rest of the chain and the report itself, but the cleanup
        ' below still runs.
        If CreateDummyContact(lngPKContact) Then

            ' create dummy company
            If CreateDummyCompany(lngPKCompany, lngPKContact) Then

                ' create dummy employee
                If CreateDummyEmployee(lngPKEmployee, lngPKCompany) Then

                    ' create dummy pay
                    If CreateDummyPay(lngPKPay, lngPKEmployee) Then

                        ' create dummy pay ni
                        If CreateDummyPayNI(lngPKPay, lngPKPayNI) Then

                            ' create dummy employee BF as will be using this to validate the NET PAY bfwd figure
                            If gObjReportValues.ReportId = 33 Or gObjReportValues.ReportId = 163 Then
                                ' Only reports 33 and 163 get a brought-forward record, and its
                                ' result is ignored. For other reports lngEmployeeBF stays 0.
                                CreateDummyEmployeeBF(lngEmployeeBF, lngPKEmployee)
                            End If

                            ' only using the test pay for this report
                            objReportValues = New clsReportValues

                            With objReportValues
                                .EmployeeId = lngPKEmployee
                                .ReportId = gObjReportValues.ReportId
                                ' Only EmployeeId is set, so the test run is scoped to the dummy
                                ' employee. DummyReport flags it as a test run.
                                .DummyReport = True
                                .PrintPreview = False
                            End With

                            InitReport(objReportValues, Nothing)
                            objReportValues = Nothing
                        End If
                    End If
                End If
            End If
        End If

        ' return the running company and employee
        With gObjReportValues
            ' The same four assignments are repeated in ErrorTrap, so a change here needs the same
            ' change there.
            .DummyReport = False
            .SelectionCode = BuildReportSelectionCode()
            .EmployeeId = lngSavedEmployeeId
            .CompanyId = lngSavedCompanyId
        End With

        ' delete pay, pay ni and employee
        Call DeleteDummyRecords(lngPKPayNI, lngPKPay, lngPKEmployee, lngPKCompany, lngEmployeeBF, lngPKContact, lngPKEmployeeYTD)

        ' True is returned even when a create step failed and no report was produced.
        Return True

ErrorTrap:
        ' The error details are copied first so that the restore and cleanup calls below cannot
        ' replace the original error before it is re-raised.
        Dim lngErrNumber As Integer = Err.Number
        Dim strErrSource As String = Err.Source
        Dim strErrDescription As String = Err.Description
        With gObjReportValues
            .DummyReport = False
            .SelectionCode = BuildReportSelectionCode()
            .EmployeeId = lngSavedEmployeeId
            .CompanyId = lngSavedCompanyId
        End With
        ' Cleanup on the error path uses whichever keys were filled in before the failure.
        Call DeleteDummyRecords(lngPKPayNI, lngPKPay, lngPKEmployee, lngPKCompany, lngEmployeeBF, lngPKContact, lngPKEmployeeYTD)
        If strErrSource = My.Application.Info.AssemblyName Then strErrSource = "modReports.RunTestReport"
        ' The original error number and description go back to the caller, with the source
        ' relabelled only for errors from this assembly.
        Err.Raise(lngErrNumber, strErrSource, strErrDescription)

    End Function

    ''' <summary>
    ''' Creates a placeholder company so the test report has a company to run against. Its text
    ''' fields are filled with "X". It takes the first section, the first report (as the payslip
    ''' report) and the first tax district from their tables. Its bank account, BACS file format and
    ''' pay frequency are copied from the current company. The new key is obtained by reading back
    ''' the latest company after the insert.
    ''' </summary>
    Public Function CreateDummyCompany(ByRef rlngPKCompany As Integer, ByVal vlngPKContact As Integer) As Boolean

        Dim lngPKSection As Integer
        Dim blnSuccess As Boolean
        Dim objCompany As VELRERIX.clsCompany
        Dim colCompanies As clsCompanys
        Dim colReports As VELRERIX.clsReports
        Dim colSections As clsSections
        Dim colTaxDistricts As clsTaxDistricts

        On Error GoTo ErrorTrap

        blnSuccess = False
        objCompany = New VELRERIX.clsCompany
        colSections = New clsSections
        If gobjVELRERIX.TorteTecSelectEntities("Section", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAllFields, colSections, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgsoNone) Then

            ' Item(1) takes the first returned section; if the select fails, lngPKSection stays 0.
            lngPKSection = colSections.Item(1).PKSection

        End If

        With objCompany
            ' The fixed lengths (20, and 15 for the tax reference) fill each field with visible
            ' filler text.
            .CompanyName = New String("X", 20)
            .Address1 = New String("X", 20)
            .Address2 = New String("X", 20)
            .Address3 = New String("X", 20)
            .Address4 = New String("X", 20)
            .TaxRef = New String("X", 15)
            .Postcode = "XX99 9XX"
            .FontSize = 10
            .FKSection = lngPKSection
            .FKContact = vlngPKContact
            .FKBankAccount = gobjGlobalData.CurrentCompany.FKBankAccount
            .FKLUBACSFileFormat = gobjGlobalData.CurrentCompany.FKLUBACSFileFormat
            .FKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
            colReports = New VELRERIX.clsReports
            ' The first report returned becomes the payslip report. The flag set here is reset
            ' before the insert, so only the insert and read-back decide the return value.
            blnSuccess = gobjVELRERIX.TorteTecSelectEntities("Report", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAllFields, colReports, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgsoNone)
            .FKPayslipReport = colReports.Item(1).PKReport

            colTaxDistricts = New clsTaxDistricts
            If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.qgfsAllFields, colTaxDistricts, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgsoNone) Then
                ' If the tax district select fails, FKTaxDistrict keeps the value clsCompany
                ' starts with.
                .FKTaxDistrict = colTaxDistricts.Item(1).PKTaxDistrict
            End If

        End With

        blnSuccess = False
        If gobjVELRERIX.TorteTecInsertEntity("Company", objCompany, -1) Then

            ' retrieve the latest added company as the PK is required
            colCompanies = New clsCompanys
            ' Only the primary key is read back, taken from the most recently added company, which
            ' is expected to be the one just inserted.
            If gobjVELRERIX.TorteTecSelectEntityLatest("Company", clsQTACBL.TorteTecFieldSelectionEnum.qgfsPrimaryKey, colCompanies) Then

                rlngPKCompany = colCompanies.Item(1).PKCompany
                blnSuccess = True


            End If

        End If

        ' This returns False when the insert or the read-back fails. In that case
        ' rlngPKCompany keeps the value the caller passed in.
        Return blnSuccess

' Same error relabelling as the other routines; nothing is rolled back here, so the caller's
' cleanup has to handle any partly created records.
ErrorTrap:
        With Err()
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.CreateDummyCompany"
            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Module
