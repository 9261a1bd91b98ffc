Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO
Imports VB = Microsoft.VisualBasic

Partial Module modSQL

    '----------------------------------------------------------------------------------
    'Adds Sort Order to a Sub Report
    '
    'INPUT PARAMETER 1 - By Reference - String containing SQL statement
    'INPUT PARAMETER 2 - String containing name of subreport
    '----------------------------------------------------------------------------------
    Public Function AddSubReportSortOrder(ByRef rstrSQl As String, ByVal vstrSubReportName As String) As Boolean

        On Error GoTo AddSubReportSortOrder_Error

        ' Sub-report names not listed here leave the SQL unchanged.
        Select Case vstrSubReportName

            Case "qryReportSecurityPayslipPayments", "qryReportPressureSealPayslipPayments", "qryReportAddressPayslipPayments", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPayments", "qryReportSAGESecurityPayslipPensions"
                'Address Bureau, Security Payslips and Pressure Seal Payslips sort order, and Sage Security Payslips
                If Not (gObjReportValues.ReportId = 83) Then
                    ' The ORDER BY is appended to the end, so the incoming SQL must not already
                    ' end in ORDER BY or a clause that has to follow it. When ReportId is 83
                    ' nothing is appended and row order is left to the database.
                    rstrSQl = rstrSQl & " ORDER BY tblAdditionDeduction.lngPayslipPriority"
                End If

            Case "qryReportPayslipPayments"
                'ALL other payment payslips
                rstrSQl = rstrSQl & " ORDER BY lngPKEmployee, LNGFKPAY, tblAdditionDeduction.lngPayslipPriority"

            Case "qryReportPayslipDeductionsUnion2"
                'Payslip deductions for the union payslip
                rstrSQl = rstrSQl & " ORDER BY EXPLNGPKEMPLOYEE, EXPLNGFKPAY, explngPayslipPriority"

            Case "qryReportCalcAuditPayments"
                'Calc audit report
                rstrSQl = rstrSQl & " ORDER BY tblAdditionDeduction.lngPayslipPriority"

        End Select

        'Set return value
        AddSubReportSortOrder = True

        Exit Function

AddSubReportSortOrder_Error:
        With Err
            ' Source is replaced only for errors raised in this assembly, so errors from called
            ' libraries keep their origin. The error is then raised again, so this function never
            ' returns False.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modSQL.AddSubReportSortOrder"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function
    '----------------------------------------------------------------------------------------


    '--------------------------------------------------------------------------------------------------------------------------------
    'Performs reporting override to ensure report order in TALMEVIK is carried forward
    'INPUT PARAMETER 1 - By Reference - String containing SQL statement
    'INPUT PARAMETER 2 - Report Id
    Public Function AddSortOrder(ByRef rstrSQl As String, ByVal vlngReportId As Int32) As Boolean

        On Error GoTo Err_Handler

        Dim lobjCompany As VELRERIX.clsCompany

        lobjCompany = gobjGlobalData.CurrentCompany


        ' Report ids not listed here leave the SQL unchanged and still return True.
        Select Case vlngReportId

            Case qgReports.reportPayslips, qgReports.reportNewPayrollEmployees, qgReports.reportStartLeaver, qgReports.reportAddjustmentPayments, qgReports.reportVariances, qgReports.reportEMI, qgReports.reportOTPLabelsPayslipsPensions
                'Payslips (older), EMI Report, Variances, New Payroll Employees, Start, Leaver, Adjustment Payments and Payslip Labels,OTP Payslips
                If Not gObjReportValues.SSRS Then
                    ' The flags are tested in this order and the first true one wins. If none is
                    ' set, no ORDER BY is added. SSRS runs never get an ORDER BY from this branch.
                    If lobjCompany.SortByCurrentTaxPeriod = True Then
                        rstrSQl = rstrSQl & " ORDER BY tblEmployee.lngCurTaxAtWM"
                    ElseIf lobjCompany.SortByStaffName = True Then
                        rstrSQl = rstrSQl & " ORDER BY tblEmployee.strSurname,tblEmployee.strForenames"
                    ElseIf lobjCompany.SortByStaffNumber = True Then
                        rstrSQl = rstrSQl & " ORDER BY tblEmployee.strStaffNo"
                    End If
                End If

            Case qgReports.reportPayrollHistory
                'Payroll History
                If lobjCompany.SortByCurrentTaxPeriod = True Then
                    ' Pay date is the last key so that each employee's history lists in date
                    ' order.
                    rstrSQl = rstrSQl & " ORDER BY tblEmployee.lngCurTaxAtWM,Pay.dtmPayDate"
                ElseIf lobjCompany.SortByStaffName = True Then
                    rstrSQl = rstrSQl & " ORDER BY tblEmployee.strSurname,tblEmployee.strForenames,Pay.dtmPayDate"
                ElseIf lobjCompany.SortByStaffNumber = True Then
                    rstrSQl = rstrSQl & " ORDER BY tblEmployee.strStaffNo,Pay.dtmPayDate"
                End If

            ' These reports always use this fixed order, whatever the company's sort setting.
            Case qgReports.reportWorkingYearToDateFT, qgReports.reportWorkingYearToDatePT, _
                    qgReports.reportYearToDateFT, qgReports.reportYearToDatePT, qgReports.reportTimeAnalysisFTPT, qgReports.reportNEWYearToDateZeroReport
                'Working Year - To Date Report, New Year - To Date Report, Year - To Date Report, NEW Year - to Date Zero report
                rstrSQl = rstrSQl & " ORDER BY tblEmployee.strSurname,tblEmployee.strForenames,tblLUPayFrequency.strPayFrequency,tblPay.lngTaxWM"


            Case qgReports.reportHolidayBalances, qgReports.reportLiverpool
                'Employee Holiday Entitlement and Amendment Shot Test
                rstrSQl = rstrSQl & " ORDER BY tblEmployee.lngPKEmployee"

            Case qgReports.reportCUSTBLSelectWhoToPay
                'Select Who To Pay Companies Report
                rstrSQl = rstrSQl & " ORDER BY tblCompany.lngPKCompany ASC"


        End Select

        'Set return value
        AddSortOrder = True

        lobjCompany = Nothing


        On Error GoTo 0
        Exit Function

Err_Handler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modSQL.AddSortOrder"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With


    End Function
    '----------------------------------------------------------------------------------------

End Module
