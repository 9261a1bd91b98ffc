' Removes a fixed list of primary-key and foreign-key constraints from the payroll tables by
' sending one ALTER TABLE ... DROP CONSTRAINT statement after another over a connection the caller
' supplies. A single SqlCommand is created from that connection and reused for every statement,
' with only its CommandText changed between executions, so the statements run strictly in the
' order written. The Boolean result starts as True, and only the error handler sets it to False.
' The order matters: the later part of the list drops the primary keys of tables whose referencing
' foreign keys, going by constraint names, are dropped earlier. An error numbered 5 is skipped,
' and any other error ends the run.
Option Explicit On
Imports System.Data.SqlClient

Partial Friend Module modCreateProcs

    ''' <summary>
    ''' vcnn must already be open, because ExecuteNonQuery needs an open connection and nothing here
    ''' opens or closes it, so the connection stays the caller's to manage. No transaction is
    ''' attached to the command, so each drop takes effect as soon as it runs. If the handler stops
    ''' the run, every drop executed before the failure stays applied and the rest of the list is
    ''' never sent. Returns True when the end of the list is reached, and False when an error other
    ''' than number 5 ends the run.
    ''' </summary>
    Public Function DROPConstraints(ByVal vcnn As SqlConnection) As Boolean

        ' This runs before On Error is in force, so a failure here, for example when vcnn is
        ' Nothing, is not caught by the handler below. It reaches the caller as an exception
        ' instead of as a False result.
        Dim vcmd As SqlCommand = vcnn.CreateCommand
        ' From here on, any run-time error jumps to DROPConstraints_Error. That handler either
        ' continues with the next statement (Err.Number 5) or abandons the rest of the list (any
        ' other number).
        On Error GoTo DROPConstraints_Error

        ' Each CommandText is sent as a complete literal T-SQL statement rather than as a stored
        ' procedure name, and no parameters are involved.
        vcmd.CommandType = CommandType.Text

        ' This is set before the first statement so that a run reaching Exit Function still
        ' reports True, even when errors numbered 5 were skipped through Resume Next. Only the
        ' handler's other branch changes it.
        DROPConstraints = True

        ' This is the buffer for the current statement. Its initial single space is never
        ' executed, because every ExecuteNonQuery is preceded by a fresh assignment.
        Dim strSQL As String = " "

        ' A table's own primary key can be dropped regardless of that table's outgoing foreign
        ' keys, so tblPaySPP_PK can go first while tblPaySPP_FKPay is dropped much later. What
        ' must come first are foreign keys in other tables that point at the key being dropped.
        strSQL = "ALTER TABLE tblPaySPP DROP CONSTRAINT tblPaySPP_PK "
        vcmd.CommandText = strSQL
        ' The return value of ExecuteNonQuery is discarded; for DDL such as ALTER TABLE it is -1
        ' and carries no row count. An exception raised here is routed by On Error to the handler.
        ' Every later block repeats this assign, set and execute pattern.
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPensionFund DROP CONSTRAINT tblPensionFund_FKGeneralLedger "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayTaxCredit DROP CONSTRAINT tblPayTaxCredit_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' The FKLUTaxYear constraints on tblPeriodMonth and tblPeriodWeek go before those tables'
        ' own keys. tblLUTaxYear_PK is one of the last drops, placed after every constraint in the
        ' list named ...FKLUTaxYear, including those on tblReportIRRemittance,
        ' tblIRRemittanceExcludeCT and tblPay.
        strSQL = "ALTER TABLE tblPeriodMonth DROP CONSTRAINT tblPeriodMonth_FKLUTaxYear "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPeriodWeek DROP CONSTRAINT tblPeriodWeek_FKLUTaxYear "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPeriodMonth DROP CONSTRAINT tblPeriodMonth_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPersonalRep DROP CONSTRAINT tblPersonalRep_FKTitlePersonalRep "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPeriodWeek DROP CONSTRAINT tblPeriodWeek_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblEmployee_PK is dropped near the end. Every constraint here whose name ends in
        ' FKEmployee comes before it: this one, the temp batch and P14/P60 tables, the SAP, SMP,
        ' SPP and AEO employee tables, the P46 expat declaration and tblPay.
        strSQL = "ALTER TABLE tblPersonalRep DROP CONSTRAINT tblPersonalRep_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPersonalRep DROP CONSTRAINT tblPersonalRep_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPreviousEmployment DROP CONSTRAINT tblPreviousEmployment_FKTaxDistrict "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPreviousEmployment DROP CONSTRAINT tblPreviousEmployment_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' The printer/report link table loses both of its foreign keys around here. tblPrinter_PK
        ' and tblReport_PK are dropped only in the closing block, and
        ' tblCompany_lngFKPayslipReport also comes before tblReport_PK.
        strSQL = "ALTER TABLE tblPrinterReport DROP CONSTRAINT tblPrinterReport_FKPrinter "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPrinterReport DROP CONSTRAINT tblPrinterReport_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPrinterReport DROP CONSTRAINT tblPrinterReport_FKReport "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblRegistration DROP CONSTRAINT tblRegistration_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportDeptDivLoc DROP CONSTRAINT tblReportDeptDivLoc_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportDeptDivLoc DROP CONSTRAINT tblReportDeptDivLoc_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' Constraints named ...FKUser are spread through the list: the anomaly reports,
        ' tblUserEmployee, the temp P14/P60 table and the payslip temp tables. tblUser_PK comes
        ' after all of them, in the closing block.
        strSQL = "ALTER TABLE tblReportImportAnomaly DROP CONSTRAINT tblReportImportAnomaly_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportImportAnomaly DROP CONSTRAINT tblReportImportAnomaly_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportIRRemittance DROP CONSTRAINT tblReportIRRemittance_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportIRRemittance DROP CONSTRAINT tblReportIRRemittance_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportIRRemittance DROP CONSTRAINT tblReportIRRemittance_FKLUPayFrequency "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportPayAnomaly DROP CONSTRAINT tblReportPayAnomaly_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportIRRemittance DROP CONSTRAINT tblReportIRRemittance_FKLUTaxYear "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblSubmission_PK is dropped before tblSubmission_FKCompany. Within one table, the
        ' relative order of its own key and its outgoing foreign keys does not matter to SQL
        ' Server.
        strSQL = "ALTER TABLE tblSubmission DROP CONSTRAINT tblSubmission_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReportPayAnomaly DROP CONSTRAINT tblReportPayAnomaly_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTaxCredit DROP CONSTRAINT tblTaxCredit_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblSubmission DROP CONSTRAINT tblSubmission_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempBatchInput DROP CONSTRAINT tblTempBatchInput_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempBatchInput DROP CONSTRAINT tblTempBatchInput_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblUser_FKCurrentSection here and tblCompany_lngFKSection further down both run before
        ' tblSection_PK in the closing block.
        strSQL = "ALTER TABLE tblUser DROP CONSTRAINT tblUser_FKCurrentSection "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempBulkEmpAddDed DROP CONSTRAINT tblTempBulkEmpAddDed_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblUserCompany DROP CONSTRAINT tblUserCompany_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempBulkPayment DROP CONSTRAINT tblTempBulkPayment_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempGLCode DROP CONSTRAINT tblTempGLCode_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblUserEmployee DROP CONSTRAINT tblUserEmployee_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempHolMaint DROP CONSTRAINT tblTempHolMaint_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' The three tblTempP14P60NI foreign keys (employee, company, user) are interleaved with
        ' other temp-table key drops. Their order among themselves is free; it only matters that
        ' they precede the master-key drops near the end.
        strSQL = "ALTER TABLE tblTempP14P60NI DROP CONSTRAINT tblTempP14P60NI_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempP14P60NI DROP CONSTRAINT tblTempP14P60NI_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipAdditions DROP CONSTRAINT tblTempPayslipAdditions_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempP14P60NI DROP CONSTRAINT tblTempP14P60NI_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipDeductions DROP CONSTRAINT tblTempPayslipDeductions_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempP14P60NI DROP CONSTRAINT tblTempP14P60NI_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipPensions DROP CONSTRAINT tblTempPayslipPensions_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipAdditions DROP CONSTRAINT tblTempPayslipAdditions_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempTaxCodeUplift DROP CONSTRAINT tblTempTaxCodeUplift_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' The constraints named ...FKPay on the three payslip temp tables, and on the absence,
        ' holiday, NI, pension, sick, SAP, SMP and SPP pay tables, all come before tblPay_PK,
        ' which is among the last statements.
        strSQL = "ALTER TABLE tblTempPayslipAdditions DROP CONSTRAINT tblTempPayslipAdditions_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()


        strSQL = "ALTER TABLE tblTempPayslipDeductions DROP CONSTRAINT tblTempPayslipDeductions_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblUserCompany DROP CONSTRAINT tblUserCompany_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipDeductions DROP CONSTRAINT tblTempPayslipDeductions_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblUserEmployee DROP CONSTRAINT tblUserEmployee_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipPensions DROP CONSTRAINT tblTempPayslipPensions_FKUser "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblUserReportPrinter DROP CONSTRAINT tblUserReportPrinter_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTempPayslipPensions DROP CONSTRAINT tblTempPayslipPensions_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblVariant DROP CONSTRAINT tblVariant_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' The tblCompany foreign keys (bank account, contact, BACS file format, pay frequency,
        ' payslip report, section, tax district) are dropped in this stretch. Each precedes the
        ' later primary-key drop whose table its name mentions, and all precede tblCompany_PK.
        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKBankAccount "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKContact "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblAudit DROP CONSTRAINT tblAudit_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKLUBACSFileFormat "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKLUPayFrequency "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblBatchNumber DROP CONSTRAINT tblBatchNumber_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKPayslipReport "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKSection "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCISMonthlyReturn DROP CONSTRAINT tblCISMonthlyReturn_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_lngFKTaxDistrict "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' Here the company child tables (extension, four-week, index, link, month, standard GL,
        ' two-week, week) each lose a company foreign key and their own key. tblCompanyLink also
        ' has tblCompanyLink_FKCompanyLinkedTo, so both of its company references are gone before
        ' tblCompany_PK.
        strSQL = "ALTER TABLE tblCompanyExtension DROP CONSTRAINT tblCompanyExtension_lngFKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyExtension DROP CONSTRAINT tblCompanyExtension_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyFourWeek DROP CONSTRAINT tblCompanyFourWeek_lngFKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyFourWeek DROP CONSTRAINT tblCompanyFourWeek_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyIndex DROP CONSTRAINT tblCompanyIndex_lngFKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyIndex DROP CONSTRAINT tblCompanyIndex_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyLink DROP CONSTRAINT tblCompanyLink_lngFKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyLink DROP CONSTRAINT tblCompanyLink_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyLink DROP CONSTRAINT tblCompanyLink_FKCompanyLinkedTo "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyMonth DROP CONSTRAINT tblCompanyMonth_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyMonth DROP CONSTRAINT tblCompanyMonth_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyStandardGL DROP CONSTRAINT tblCompanyStandardGL_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyStandardGL DROP CONSTRAINT tblCompanyStandardGL_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyTwoWeek DROP CONSTRAINT tblCompanyTwoWeek_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyTwoWeek DROP CONSTRAINT tblCompanyTwoWeek_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyWeek DROP CONSTRAINT tblCompanyWeek_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCompanyWeek DROP CONSTRAINT tblCompanyWeek_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblConfiguration DROP CONSTRAINT tblConfiguration_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDepartmentCosting DROP CONSTRAINT tblDepartmentCosting_FKDepartment "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDefaultCompany DROP CONSTRAINT tblDefaultCompany_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDivision DROP CONSTRAINT tblDivision_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDefaultUserManagement DROP CONSTRAINT tblDefaultUserManagement_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblEmployeeAdditionDeduction has five foreign keys dropped around here
        ' (addition/deduction, customer, payment method, bank account, billing rate), plus its
        ' primary key. tblPayAdditionDeduction repeats the same five further down, all before the
        ' matching master keys in the closing block.
        strSQL = "ALTER TABLE tblEmployeeAdditionDeduction DROP CONSTRAINT tblEmployeeAdditionDeduction_FKAdditionDeduction "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAdditionDeduction DROP CONSTRAINT tblEmployeeAdditionDeduction_FKCustomer "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDepartmentCosting DROP CONSTRAINT tblDepartmentCosting_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAdditionDeduction DROP CONSTRAINT tblEmployeeAdditionDeduction_FKLUPaymentMethod "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDivision DROP CONSTRAINT tblDivision_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAdditionDeduction DROP CONSTRAINT tblEmployeeAdditionDeduction_FKBankAccount "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAdditionDeduction DROP CONSTRAINT tblEmployeeAdditionDeduction_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAdditionDeduction DROP CONSTRAINT tblEmployeeAdditionDeduction_FKBillingRate "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAEO DROP CONSTRAINT tblEmployeeAEO_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' Unlike its neighbours, this name uses a lower-case fk. It has to match the stored
        ' constraint name under the database's collation rules for identifiers.
        strSQL = "ALTER TABLE tblAdditionDeduction DROP CONSTRAINT tblAdditionDeduction_fkcompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeBF DROP CONSTRAINT tblEmployeeBF_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeBFNI DROP CONSTRAINT tblEmployeeBFNI_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeePensionFund DROP CONSTRAINT tblEmployeePensionFund_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeBFNI DROP CONSTRAINT tblEmployeeBFNI_FKLUNICode "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' Each statutory-pay employee table (SAP, SMP, SPP) drops its own key before its
        ' FKEmployee, which is allowed because a table's key and its outgoing foreign key are
        ' independent. All three FKEmployee drops still precede tblEmployee_PK.
        strSQL = "ALTER TABLE tblEmployeeSAP DROP CONSTRAINT tblEmployeeSAP_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeePensionFund DROP CONSTRAINT tblEmployeePensionFund_FKPensionFund "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeSMP DROP CONSTRAINT tblEmployeeSMP_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeePensionFund DROP CONSTRAINT tblEmployeePensionFund_FKLUPensionSchemeType "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeSPP DROP CONSTRAINT tblEmployeeSPP_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEndOfYearPayAEO DROP CONSTRAINT tblEndOfYearPayAEO_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeSAP DROP CONSTRAINT tblEmployeeSAP_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEOYTotal DROP CONSTRAINT tblEOYTotal_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeSMP DROP CONSTRAINT tblEmployeeSMP_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEOYValidation DROP CONSTRAINT tblEOYValidation_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeSPP DROP CONSTRAINT tblEmployeeSPP_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblErrorLog DROP CONSTRAINT tblErrorLog_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblEndOfYearPayAEO_FKEmployeeAEO is dropped here, ahead of tblEmployeeAEO_PK in the
        ' closing block.
        strSQL = "ALTER TABLE tblEndOfYearPayAEO DROP CONSTRAINT tblEndOfYearPayAEO_FKEmployeeAEO "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblFBIRegistration DROP CONSTRAINT tblFBIRegistration_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEOYTotal DROP CONSTRAINT tblEOYTotal_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEOYValidation DROP CONSTRAINT tblEOYValidation_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblFBIRegistration_FKLUSender precedes tblLUSender_PK a little further down, and
        ' tblFBIRegistration_FKContact precedes tblContact_PK in the closing block.
        strSQL = "ALTER TABLE tblFBIRegistration DROP CONSTRAINT tblFBIRegistration_FKLUSender "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblFBIRegistration DROP CONSTRAINT tblFBIRegistration_FKContact "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblIRRemittanceExcludeCT DROP CONSTRAINT tblIRRemittanceExcludeCT_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLastYearPay DROP CONSTRAINT tblLastYearPay_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLocation DROP CONSTRAINT tblLocation_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblIRRemittanceExcludeCT DROP CONSTRAINT tblIRRemittanceExcludeCT_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblIRRemittanceExcludeCT DROP CONSTRAINT tblIRRemittanceExcludeCT_FKLUPayFrequency "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUAEODeduction DROP CONSTRAINT tblLUAEODeduction_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblIRRemittanceExcludeCT DROP CONSTRAINT tblIRRemittanceExcludeCT_FKLUTaxYear "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblCompany_lngFKLUBACSFileFormat was dropped earlier, so this lookup key can go
        ' mid-list. The same holds for tblLUPensionSchemeType_PK and tblLUSender_PK, each placed
        ' after the constraint that mentions it.
        strSQL = "ALTER TABLE tblLUBACSFileFormat DROP CONSTRAINT tblLUBACSFileFormat_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLocation DROP CONSTRAINT tblLocation_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP35Detail DROP CONSTRAINT tblP35Detail_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUPayrollStatus DROP CONSTRAINT tblLUPayrollStatus_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP38A DROP CONSTRAINT tblP38A_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUPensionSchemeType DROP CONSTRAINT tblLUPensionSchemeType_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblP38A_FKP38ACorrelationID is dropped before tblP38ACorrelationID_PK, which follows a
        ' little later in the list.
        strSQL = "ALTER TABLE tblP38A DROP CONSTRAINT tblP38A_FKP38ACorrelationID "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUSender DROP CONSTRAINT tblLUSender_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP46ExPatDeclaration DROP CONSTRAINT tblP46ExPatDeclaration_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUTitle DROP CONSTRAINT tblLUTitle_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUVPDBName DROP CONSTRAINT tblLUVPDBName_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' The tblPay foreign keys (NI code, pay frequency, payment method, tax year, employee,
        ' department) are interleaved with other drops. Each comes before the primary-key drop of
        ' the table its name mentions, and before tblPay_PK itself.
        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_FKLUNICode "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblNextInvoiceNumber DROP CONSTRAINT tblNextInvoiceNumber_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_FKLUPayFrequency "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblNotifications DROP CONSTRAINT tblNotifications_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_FKLUPaymentMethod "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblNotificationUpdate DROP CONSTRAINT tblNotificationUpdate_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_FKLUTaxYear "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_FKEmployee "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP35Detail DROP CONSTRAINT tblP35Detail_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_FKDepartment "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP38A DROP CONSTRAINT tblP38A_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAbsence DROP CONSTRAINT tblPayAbsence_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP38ACorrelationID DROP CONSTRAINT tblP38ACorrelationID_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAdditionDeduction DROP CONSTRAINT tblPayAdditionDeduction_FKBillingRate "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP46Declaration DROP CONSTRAINT tblP46Declaration_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblP46ExPatDeclaration DROP CONSTRAINT tblP46ExPatDeclaration_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAdditionDeduction DROP CONSTRAINT tblPayAdditionDeduction_FKCustomer "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAdditionDeduction DROP CONSTRAINT tblPayAdditionDeduction_FKLUPaymentMethod "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAbsence DROP CONSTRAINT tblPayAbsence_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAdditionDeduction DROP CONSTRAINT tblPayAdditionDeduction_FKBankAccount "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAdditionDeduction DROP CONSTRAINT tblPayAdditionDeduction_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAdditionDeduction DROP CONSTRAINT tblPayAdditionDeduction_FKAdditionDeduction "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayAEO DROP CONSTRAINT tblPayAEO_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' Holiday, NI, pension fund, sick, SAP and SMP pay tables lose both their FKPay and their
        ' primary key in this stretch. tblPaySPP loses only its FKPay here, because its key was
        ' the very first drop.
        strSQL = "ALTER TABLE tblPayHistory DROP CONSTRAINT tblPayHistory_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayPensionFund DROP CONSTRAINT tblPayPensionFund_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayHoliday DROP CONSTRAINT tblPayHoliday_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()


        strSQL = "ALTER TABLE tblPayHoliday DROP CONSTRAINT tblPayHoliday_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayPensionFund DROP CONSTRAINT tblPayPensionFund_FKPensionFund "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayNI DROP CONSTRAINT tblPayNI_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()


        strSQL = "ALTER TABLE tblPayNI DROP CONSTRAINT tblPayNI_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySAP DROP CONSTRAINT tblPaySAP_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPayPensionFund DROP CONSTRAINT tblPayPensionFund_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySick DROP CONSTRAINT tblPaySick_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySAP DROP CONSTRAINT tblPaySAP_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySMP DROP CONSTRAINT tblPaySMP_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySick DROP CONSTRAINT tblPaySick_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySPP DROP CONSTRAINT tblPaySPP_FKPay "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPaySMP DROP CONSTRAINT tblPaySMP_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblPensionFund_PK comes after the company and general-ledger foreign keys of
        ' tblPensionFund, and after the ...FKPensionFund constraints on tblEmployeePensionFund and
        ' tblPayPensionFund.
        strSQL = "ALTER TABLE tblPensionFund DROP CONSTRAINT tblPensionFund_FKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPensionFund DROP CONSTRAINT tblPensionFund_FKGeneralLedger "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblPensionFund DROP CONSTRAINT tblPensionFund_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' From here on, the list is mostly primary keys of tables that other constraints mention
        ' by name. If one of these were moved above its dependents, SQL Server would reject the
        ' drop because a foreign key still references the key, and the handler would then stop the
        ' run unless that error's number is 5.
        strSQL = "ALTER TABLE tblPrinter DROP CONSTRAINT tblPrinter_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblReport DROP CONSTRAINT tblReport_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblSection DROP CONSTRAINT tblSection_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblTaxDistrict DROP CONSTRAINT tblTaxDistrict_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblUser DROP CONSTRAINT tblUser_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblAdditionDeduction_lngFKGeneralLedger has to stay before tblGeneralLedger_PK,
        ' tblBankAccount_lngFKLUBank before tblLUBank_PK, and tblBillingRate_lngFKCustomer before
        ' tblCustomer_PK. All three of those keys are dropped below.
        strSQL = "ALTER TABLE tblAdditionDeduction DROP CONSTRAINT tblAdditionDeduction_lngFKGeneralLedger "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblBankAccount DROP CONSTRAINT tblBankAccount_lngFKLUBank "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblBillingRate DROP CONSTRAINT tblBillingRate_lngFKCustomer "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCISMonthlyReturn DROP CONSTRAINT tblCISMonthlyReturn_lngFKCompany "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblAdditionDeduction DROP CONSTRAINT tblAdditionDeduction_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblBankAccount DROP CONSTRAINT tblBankAccount_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblBillingRate DROP CONSTRAINT tblBillingRate_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblCompany_PK comes after every constraint in the list whose name contains FKCompany in
        ' any casing, including tblCISMonthlyReturn_lngFKCompany just above.
        strSQL = "ALTER TABLE tblCompany DROP CONSTRAINT tblCompany_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblContact DROP CONSTRAINT tblContact_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblCustomer DROP CONSTRAINT tblCustomer_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblDepartment DROP CONSTRAINT tblDepartment_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployee DROP CONSTRAINT tblEmployee_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblEmployeeAEO_FKLUAEO goes first, then tblLUAEO_PK. tblLUAEO's own FKLUAEOIssuingBody
        ' follows, ahead of tblLUAEOIssuingBody_PK, which is the final statement.
        strSQL = "ALTER TABLE tblEmployeeAEO DROP CONSTRAINT tblEmployeeAEO_FKLUAEO "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUAEO DROP CONSTRAINT tblLUAEO_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUNICode DROP CONSTRAINT tblLUNICode_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUPayFrequency DROP CONSTRAINT tblLUPayFrequency_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUAEO DROP CONSTRAINT tblLUAEO_FKLUAEOIssuingBody "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUPaymentMethod DROP CONSTRAINT tblLUPaymentMethod_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUTaxYear DROP CONSTRAINT tblLUTaxYear_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' tblPay_PK is dropped only after all the FKPay constraints of its child tables and after
        ' tblPay's own foreign keys.
        strSQL = "ALTER TABLE tblPay DROP CONSTRAINT tblPay_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblEmployeeAEO DROP CONSTRAINT tblEmployeeAEO_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblLUBank DROP CONSTRAINT tblLUBank_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        strSQL = "ALTER TABLE tblGeneralLedger DROP CONSTRAINT tblGeneralLedger_PK "
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()

        ' This is the last drop. On success, control then reaches Exit Function with the result
        ' still True.
        strSQL = "ALTER TABLE tblLUAEOIssuingBody DROP CONSTRAINT tblLUAEOIssuingBody_PK"
        vcmd.CommandText = strSQL
        vcmd.ExecuteNonQuery()


        ' Without this exit, a successful run would fall through into the handler, show a message
        ' box and return False.
        Exit Function

' This is reached from any failing statement after On Error. Err holds the number and description
' of the error just raised.
DROPConstraints_Error:

        ' Error 5 resumes at the statement after the one that failed. For example, if the
        ' ExecuteNonQuery for one constraint raises with Err.Number 5, control moves to the next
        ' strSQL assignment, the list continues, and the result stays True. Which failures carry
        ' number 5 depends on how the runtime maps the exception, not on this code.
        If Err.Number = 5 Then
            Resume Next
        End If
        ' Any other number shows the description in a message box and ends the function, since
        ' there is no Resume. Drops already executed stay applied and the remaining statements are
        ' skipped.
        MsgBox(Err.Description)
        ' Assigning to the function name sets the return value, and reaching End Function then
        ' returns False to the caller.
        DROPConstraints = False

    End Function

End Module
