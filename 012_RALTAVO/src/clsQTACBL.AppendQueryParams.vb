' Picks a per-entity routine by entity type name and hands it the ADODB command and the entity
' object, so that routine can append the query parameters. The name is lower-cased and compared
' with the Case keys, which are all lowercase. After the chosen routine returns, the function
' reports True. Any error raised on the way is passed back to the caller, with its Source first
' set to this method's name when it came from this application. Option Strict is off, so
' robjEntity, declared only as Object, is passed on to each routine without an explicit cast.
Option Strict Off
Option Explicit On

Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL


#Region " append querparams by entity "

    ''' <summary>
    ''' Picks the parameter appender for one entity type and runs it against rcmdTorteTec with values
    ''' from robjEntity. A name that matches no Case appends nothing and still returns True, so a
    ''' misspelt entity type is not reported as an error.
    ''' </summary>
    Private Function AppendQueryParams( _
                                ByVal vstrEntityType As String, _
                                ByRef rcmdTorteTec As ADODB.Command, _
                                ByRef robjEntity As Object _
                                ) As Boolean

        'Purpose : This function returns input parameters to the query command object corresponding to an Entity Type

        'Inputs  : vstrEntityType (as String), rcmdTorteTec (as Command Object By Ref), robjEntity (an object By Ref)
        'Returns : True on Success, other error will be raised to the calling procedure

        On Error GoTo PROC_ERR

        ' Lower-casing the name makes the match case-insensitive: "Employee", "EMPLOYEE" and
        ' "employee" all reach the employee Case. For the same reason every Case key must be
        ' written in lowercase, because a key with a capital letter could never match the lowered
        ' name. LCase does not trim, so " employee" with a leading space matches nothing. Only the
        ' first Case whose key equals the lowered name runs. The keys are not in strict
        ' alphabetical order, so search the whole list before adding a key.
        Select Case LCase(vstrEntityType)

            Case "additiondeduction"

                ' The key spells out additiondeduction, but the routine it calls uses the short
                ' form AddDed. The same pairing holds for employeeadditiondeduction and
                ' payadditiondeduction, so searching for these routines by the entity name alone
                ' will not find them.
                Call AppendAddDedQueryParams(rcmdTorteTec, robjEntity)

            Case "aecontact"

                Call AppendAEContactQueryParams(rcmdTorteTec, robjEntity)

            Case "aegroup"

                Call AppendAEGroupQueryParams(rcmdTorteTec, robjEntity)

            Case "audit"

                Call AppendAuditQueryParams(rcmdTorteTec, robjEntity)

            ' Keys leave alphabetical order in places, for example autoenrolhistory,
            ' companyautomatedreport and averageweeklyearnings here. Position in the list has no
            ' effect apart from the first equal key being the one that runs.
            Case "autoenrolhistory"
                Call AppendAutoEnrolHistoryQueryParams(rcmdTorteTec, robjEntity)

            Case "companyautomatedreport"
                Call AppendCompanyAutomatedReportQueryParams(rcmdTorteTec, robjEntity)

            Case "averageweeklyearnings"
                Call AppendAverageWeeklyEarningsQueryParams(rcmdTorteTec, robjEntity)

            Case "bankaccount"

                Call AppendBankAccountQueryParams(rcmdTorteTec, robjEntity)

            Case "batchnumber"

                Call AppendBatchNumberQueryParams(rcmdTorteTec, robjEntity)

            Case "beneficiary"

                Call AppendBeneficiaryQueryParams(rcmdTorteTec, robjEntity)

            Case "beneficiarytype"

                Call AppendBeneficiaryTypeQueryParams(rcmdTorteTec, robjEntity)

            Case "billingrate"

                Call AppendBillingRateQueryParams(rcmdTorteTec, robjEntity)

            Case "cismonthlyreturn"

                Call AppendCISMonthlyReturnQueryParams(rcmdTorteTec, robjEntity)

            ' company is matched as a whole string, not as a prefix, so names such as companyweek
            ' or companylink are never routed here. Each of those has its own Case below.
            Case "company"

                Call AppendCompanyQueryParams(rcmdTorteTec, robjEntity)

            Case "companyaeletters"

                Call AppendCompanyAELettersQueryParams(rcmdTorteTec, robjEntity)

            Case "companyautomatedreport" 'MP_229

                Call AppendCompanyAutomatedReportQueryParams(rcmdTorteTec, robjEntity)

            Case "companyextension"

                Call AppendCompanyExtensionQueryParams(rcmdTorteTec, robjEntity)

            Case "companyindex"

                Call AppendCompanyIndexQueryParams(rcmdTorteTec, robjEntity)

            Case "companystandardgl"

                Call AppendCompanyStandardGLQueryParams(rcmdTorteTec, robjEntity)

            Case "companylink"

                Call AppendCompanyLinkQueryParams(rcmdTorteTec, robjEntity)

            Case "companymonth"

                Call AppendCompanyMonthQueryParams(rcmdTorteTec, robjEntity)

            ' companyweek, companytwoweek and companyfourweek are three separate keys with three
            ' separate routines. A caller must pass one of these exact spellings for the period
            ' length it wants.
            Case "companyweek"

                Call AppendCompanyWeekQueryParams(rcmdTorteTec, robjEntity)

            Case "companytwoweek"

                Call AppendCompanyTwoWeekQueryParams(rcmdTorteTec, robjEntity)

            Case "companyfourweek"

                Call AppendCompanyFourWeekQueryParams(rcmdTorteTec, robjEntity)

            Case "configuration"

                Call AppendConfigurationQueryParams(rcmdTorteTec, robjEntity)

            Case "contact"

                Call AppendContactQueryParams(rcmdTorteTec, robjEntity)

            Case "credential"

                Call AppendCredentialQueryParams(rcmdTorteTec, robjEntity)

            Case "customer"

                Call AppendCustomerQueryParams(rcmdTorteTec, robjEntity)

            Case "defaultusermanagement"

                Call AppendDefaultUserManagementQueryParams(rcmdTorteTec, robjEntity)

            Case "defaultcompany"

                Call AppendDefaultCompanyQueryParams(rcmdTorteTec, robjEntity)

            Case "department"

                Call AppendDepartmentQueryParams(rcmdTorteTec, robjEntity)

            Case "departmentcosting"

                Call AppendDepartmentCostingQueryParams(rcmdTorteTec, robjEntity)

            Case "division"

                Call AppendDivisionQueryParams(rcmdTorteTec, robjEntity)

            ' employee matches only itself. Each of the employee-prefixed keys below, such as
            ' employeebf or employeesmp, calls a different routine.
            Case "employee"

                Call AppendEmployeeQueryParams(rcmdTorteTec, robjEntity)

            Case "employeeadditiondeduction"

                Call AppendEmployeeAddDedQueryParams(rcmdTorteTec, robjEntity)

            Case "employeeaeo"

                Call AppendEmployeeAEOQueryParams(rcmdTorteTec, robjEntity)

            Case "employeebf"

                Call AppendEmployeeBFQueryParams(rcmdTorteTec, robjEntity)

            Case "employeebfni"

                Call AppendEmployeeBFNIQueryParams(rcmdTorteTec, robjEntity)

            ' The bf, curr and last variants of employeepayfrequency are distinct keys, and each
            ' calls its own routine.
            Case "employeepayfrequencybf"

                Call AppendEmployeePayFrequencyBFQueryParams(rcmdTorteTec, robjEntity)

            Case "employeepayfrequencycurr"

                Call AppendEmployeePayFrequencyCurrQueryParams(rcmdTorteTec, robjEntity)

            Case "employeepayfrequencylast"

                Call AppendEmployeePayFrequencyLastQueryParams(rcmdTorteTec, robjEntity)

            Case "employeepensionfund"

                Call AppendEmployeePensionFundQueryParams(rcmdTorteTec, robjEntity)

            Case "employeesap"

                Call AppendEmployeeSAPQueryParams(rcmdTorteTec, robjEntity)

            Case "employeesharedpl"

                Call AppendEmployeeSharedPLQueryParams(rcmdTorteTec, robjEntity)

            Case "employeesmp"

                Call AppendEmployeeSMPQueryParams(rcmdTorteTec, robjEntity)

            Case "employeespp"

                Call AppendEmployeeSPPQueryParams(rcmdTorteTec, robjEntity)

            Case "employeeaspp"

                Call AppendEmployeeASPPQueryParams(rcmdTorteTec, robjEntity)

            ' eoytotal and eoyvalidation are separate keys. Passing just "eoy" matches neither.
            Case "eoytotal"

                Call AppendEOYTotalQueryParams(rcmdTorteTec, robjEntity)

            Case "eoyvalidation" 'MP_188

                Call AppendEOYValidationQueryParams(rcmdTorteTec, robjEntity)

            Case "fbiregistration"

                Call AppendFBIRegistrationQueryParams(rcmdTorteTec, robjEntity)

            Case "endofyearpayaeo"

                Call AppendEndOfYearPayAEOQueryParams(rcmdTorteTec, robjEntity)

            Case "eyu"

                Call AppendEYUQueryParams(rcmdTorteTec, robjEntity)

            Case "eyuni"

                Call AppendEYUNIQueryParams(rcmdTorteTec, robjEntity)

            Case "errorlog"

                Call AppendErrorLogQueryParams(rcmdTorteTec, robjEntity)

            Case "invoice"

                Call AppendInvoiceQueryParams(rcmdTorteTec, robjEntity)

            Case "invoicedetail"

                Call AppendInvoiceDetailQueryParams(rcmdTorteTec, robjEntity)

            Case "irremittanceexcludect"

                Call AppendIRRemittanceExcludeCTQueryParams(rcmdTorteTec, robjEntity)

            Case "generalledger"

                Call AppendGeneralLedgerQueryParams(rcmdTorteTec, robjEntity)

            Case "lastyearpay"

                Call AppendLastYearPayQueryParams(rcmdTorteTec, robjEntity)

            ' This is the longest key. It must be passed in full, because no Case matches on part
            ' of a name.
            Case "linkportaltransactiontoportalupdate" '2.9CIS2_RTI_PORTAL_CIS_LINK

                Call AppendLinkPortalTransactionToPortalUpdateQueryParams(rcmdTorteTec, robjEntity)

            Case "location"

                Call AppendLocationQueryParams(rcmdTorteTec, robjEntity)

            Case "luaeo"

                Call AppendLUAEOQueryParams(rcmdTorteTec, robjEntity)

            Case "luaeodeduction"

                Call AppendLUAEODeductionQueryParams(rcmdTorteTec, robjEntity)

            Case "luaeoissuingbody"

                Call AppendLUAEOIssuingBodyQueryParams(rcmdTorteTec, robjEntity)

            Case "lubacsfileformat"

                Call AppendLUBACSFileFormatQueryParams(rcmdTorteTec, robjEntity)

            ' The keys with the lu prefix run from luaeo to luvpdbname. Each still needs an exact
            ' lowercase match, so "lu" on its own selects nothing.
            Case "lubank"

                Call AppendLUBankQueryParams(rcmdTorteTec, robjEntity)

            Case "lunicode"

                Call AppendLUNICodeQueryParams(rcmdTorteTec, robjEntity)

            Case "lupayfrequency"

                Call AppendLUPayFrequencyQueryParams(rcmdTorteTec, robjEntity)

            Case "lupaymentmethod"

                Call AppendLUPaymentMethodQueryParams(rcmdTorteTec, robjEntity)

            Case "lupayrollstatus"

                Call AppendLUPayrollStatusQueryParams(rcmdTorteTec, robjEntity)

            Case "lupensionschemetype"

                Call AppendLUPensionSchemeTypeQueryParams(rcmdTorteTec, robjEntity)

            Case "lusender"

                Call AppendLUSenderQueryParams(rcmdTorteTec, robjEntity)

            Case "lutaxyear"

                Call AppendLUTaxYearQueryParams(rcmdTorteTec, robjEntity)

            Case "lutitle"

                Call AppendLUTitleQueryParams(rcmdTorteTec, robjEntity)

            Case "luvpdbname"

                Call AppendLUVPDBNameQueryParams(rcmdTorteTec, robjEntity)

            Case "p35detail"

                Call AppendP35DetailQueryParams(rcmdTorteTec, robjEntity)

            ' LCase changes letters only, so a caller passing "P38A" gets "p38a" and reaches this
            ' Case, while the digits stay as they are.
            Case "p38a"

                Call AppendP38AQueryParams(rcmdTorteTec, robjEntity)

            Case "p38acorrelationid"

                Call AppendP38ACorrelationIDQueryParams(rcmdTorteTec, robjEntity)


            Case "p46declaration" 'MP_120

                Call AppendP46DeclarationQueryParams(rcmdTorteTec, robjEntity)

            Case "p46expatdeclaration"

                Call AppendP46ExPatDeclarationQueryParams(rcmdTorteTec, robjEntity)

            Case "partnerdetails"

                Call AppendPartnerDetailsQueryParams(rcmdTorteTec, robjEntity)

            ' pay matches only itself. The many pay-prefixed keys that follow, such as payni and
            ' paysick, each route to a different routine.
            Case "pay"

                Call AppendPayQueryParams(rcmdTorteTec, robjEntity)

            Case "payabsence"

                Call AppendPayAbsenceQueryParams(rcmdTorteTec, robjEntity)

            Case "payhistory"

                Call AppendPayHistoryQueryParams(rcmdTorteTec, robjEntity)

            Case "payholiday"

                Call AppendPayHolidayQueryParams(rcmdTorteTec, robjEntity)

            Case "payni"

                Call AppendPayNIQueryParams(rcmdTorteTec, robjEntity)

            Case "payadditiondeduction"

                Call AppendPayAddDedQueryParams(rcmdTorteTec, robjEntity)

            Case "payaeo"

                Call AppendPayAEOQueryParams(rcmdTorteTec, robjEntity)

            Case "paymentsource"

                Call AppendPaymentSourceQueryParams(rcmdTorteTec, robjEntity)

            Case "paypensionfund"

                Call AppendPayPensionFundQueryParams(rcmdTorteTec, robjEntity)

            Case "paysap"

                Call AppendPaySAPQueryParams(rcmdTorteTec, robjEntity)

            Case "paysharedpl"

                Call AppendPaySharedPLQueryParams(rcmdTorteTec, robjEntity)

            Case "paysick"

                Call AppendPaySickQueryParams(rcmdTorteTec, robjEntity)

            Case "paysmp"

                Call AppendPaySMPQueryParams(rcmdTorteTec, robjEntity)

            Case "payspp"

                Call AppendPaySPPQueryParams(rcmdTorteTec, robjEntity)

            Case "paytaxcredit"

                Call AppendPayTaxCreditQueryParams(rcmdTorteTec, robjEntity)

            Case "payaspp" 'ASPP related

                Call AppendPayASPPQueryParams(rcmdTorteTec, robjEntity)

            ' The four pensionexport keys (the bare name plus detail, field and group) each call a
            ' separate routine.
            Case "pensionexport"

                Call AppendPensionExportQueryParams(rcmdTorteTec, robjEntity)

            Case "pensionexportdetail"

                Call AppendPensionExportDetailQueryParams(rcmdTorteTec, robjEntity)

            Case "pensionexportfield"

                Call AppendPensionExportFieldQueryParams(rcmdTorteTec, robjEntity)

            Case "pensionexportgroup"

                Call AppendPensionExportGroupQueryParams(rcmdTorteTec, robjEntity)

            Case "pensionfund" 'MP_171

                Call AppendPensionFundQueryParams(rcmdTorteTec, robjEntity)

            Case "periodmonth"

                Call AppendPeriodMonthQueryParams(rcmdTorteTec, robjEntity)

            Case "periodweek"

                Call AppendPeriodWeekQueryParams(rcmdTorteTec, robjEntity)

            Case "personalrep"

                Call AppendPersonalRepQueryParams(rcmdTorteTec, robjEntity)

            Case "portalsetting"

                Call AppendPortalSettingQueryParams(rcmdTorteTec, robjEntity)

            Case "previousemployment"

                Call AppendPreviousEmploymentQueryParams(rcmdTorteTec, robjEntity)

            Case "printer"

                Call AppendPrinterQueryParams(rcmdTorteTec, robjEntity)

            Case "printerreport"

                Call AppendPrinterReportQueryParams(rcmdTorteTec, robjEntity)

            Case "registration"

                Call AppendRegistrationQueryParams(rcmdTorteTec, robjEntity)

            Case "report"

                Call AppendReportQueryParams(rcmdTorteTec, robjEntity)

            Case "reportdeptdivloc"

                Call AppendReportDeptDivLocQueryParams(rcmdTorteTec, robjEntity)

            Case "reportfpssubmission" '2.9CIS2_FPS_041

                Call AppendReportFPSSubmissionQueryParams(rcmdTorteTec, robjEntity)

            Case "reportepspayrollstatus" '2.9CIS2_EPS_010407

                Call AppendReportEPSPayrollStatusQueryParams(rcmdTorteTec, robjEntity)

            ' reportimportanomaly and reportpayanomaly are separate keys that call separate
            ' routines.
            Case "reportimportanomaly" '2.9CIS2_Pay Anomaly

                Call AppendReportImportAnomalyQueryParams(rcmdTorteTec, robjEntity)

            Case "reportirremittance" 'MP4 start

                Call AppendReportIRRemittanceQueryParams(rcmdTorteTec, robjEntity)

            Case "reportmessage" '2.9CIS2_CMP_058

                Call AppendReportMessageQueryParams(rcmdTorteTec, robjEntity)

            Case "reportmessagelink" '2.9CIS2_FPS_010305

                Call AppendReportMessageLinkQueryParams(rcmdTorteTec, robjEntity)

            Case "reportpayanomaly" '2.9CIS2_Pay Anomaly

                Call AppendReportPayAnomalyQueryParams(rcmdTorteTec, robjEntity)

            Case "rtilog"

                Call AppendRTILogQueryParams(rcmdTorteTec, robjEntity)

            Case "rtidetails"

                Call AppendRTIDetailsQueryParams(rcmdTorteTec, robjEntity)

            Case "section"

                Call AppendSectionQueryParams(rcmdTorteTec, robjEntity)

            Case "submission"

                Call AppendSubmissionQueryParams(rcmdTorteTec, robjEntity)

            Case "taxcredit"

                Call AppendTaxCreditQueryParams(rcmdTorteTec, robjEntity)

            Case "taxdistrict"

                Call AppendTaxDistrictQueryParams(rcmdTorteTec, robjEntity)

            Case "tempbulkpayment"

                Call AppendTempBulkPaymentQueryParams(rcmdTorteTec, robjEntity)

            Case "tempbatchinput" 'MP_105 (MIG)

                Call AppendTempBatchInputQueryParams(rcmdTorteTec, robjEntity)

            ' This key is itself abbreviated as tempbulkempaddded, unlike additiondeduction and
            ' employeeadditiondeduction above, so callers must pass the short spelling here.
            Case "tempbulkempaddded"

                Call AppendTempBulkEmpAddDedQueryParams(rcmdTorteTec, robjEntity)

            Case "tempglcode"

                Call AppendTempGLCodeQueryParams(rcmdTorteTec, robjEntity)

            Case "tempholmaint"

                Call AppendTempHolMaintQueryParams(rcmdTorteTec, robjEntity)

            Case "tempp14p60ni"

                Call AppendTempP14P60NIQueryParams(rcmdTorteTec, robjEntity)

            Case "temppayslipadditions"

                Call AppendTempPayslipAdditionsQueryParams(rcmdTorteTec, robjEntity)

            Case "temppayslipdeductions"

                Call AppendTempPayslipDeductionsQueryParams(rcmdTorteTec, robjEntity)

            Case "temppayslippensions" 'MP2

                Call AppendTempPayslipPensionsQueryParams(rcmdTorteTec, robjEntity)

            Case "temptaxcodeuplift" 'MP3

                Call AppendTempTaxCodeUpliftQueryParams(rcmdTorteTec, robjEntity)

            ' user, usercompany, useremployee and userreportprinter are four separate keys, each
            ' with its own routine.
            Case "user"

                Call AppendUserQueryParams(rcmdTorteTec, robjEntity)

            Case "usercompany"

                Call AppendUserCompanyQueryParams(rcmdTorteTec, robjEntity)

            Case "useremployee"

                Call AppendUserEmployeeQueryParams(rcmdTorteTec, robjEntity)

            Case "userreportprinter"

                Call AppendUserReportPrinterQueryParams(rcmdTorteTec, robjEntity)

            ' variant is the last key. Any name that reaches End Select without a match leaves the
            ' command exactly as it was passed in.
            Case "variant" 'MP_229

                Call AppendVariantQueryParams(rcmdTorteTec, robjEntity)

        End Select

        ' Execution reaches this line only when the selected routine, or no routine at all,
        ' finished without error. Any error jumps straight to PROC_ERR and skips this assignment.
        AppendQueryParams = True

' PROC_EXIT is the only normal way out. Exit Function keeps a successful call from falling through
' into the handler below.
PROC_EXIT:

        Exit Function

PROC_ERR:

        ' Err is copied into a local so its Source can be changed before the same error is raised
        ' again.
        Dim lerrEL As ErrObject

        lerrEL = Err

        ' UCase on both sides makes the test case-insensitive, so a Source that differs from the
        ' application title only in letter case still counts as this application's own. An error
        ' whose Source names some other component keeps its Source unchanged.
        If UCase(lerrEL.Source) = UCase(My.Application.Info.Title) Then
            ' Swapping the application-wide Source for the class and method name tells the caller
            ' which method in this class the failure passed through.
            lerrEL.Source = "clsQTACBL.AppendQueryParams"
        End If

        ' Raise passes the original number and description up to the caller, so this function
        ' never returns False. The caller gets either True or this error.
        lerrEL.Raise(lerrEL.Number, lerrEL.Source, lerrEL.Description)

        lerrEL = Nothing
        GoTo PROC_EXIT


    End Function

#End Region ' append query params by entity

End Class
