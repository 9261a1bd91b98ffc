Option Strict On
Option Explicit On
Option Infer Off

Partial Public Class qryReportSSRSQuarterlyTaxReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSQuarterlyTaxReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportSSRSQuarterlyTaxReportRow)
        
        Private columnstrAccountOfficeRef As Global.System.Data.DataColumn
        
        Private columnlngPKPay As Global.System.Data.DataColumn
        
        Private columnstrCompanyName As Global.System.Data.DataColumn
        
        Private columnstrTaxDistrict As Global.System.Data.DataColumn
        
        Private columnstrTaxRef As Global.System.Data.DataColumn
        
        Private columnstrStaffNo As Global.System.Data.DataColumn
        
        Private columnstrSurname As Global.System.Data.DataColumn
        
        Private columnstrForenames As Global.System.Data.DataColumn
        
        Private columnstrNINumber As Global.System.Data.DataColumn
        
        Private columnlngTaxWM As Global.System.Data.DataColumn
        
        Private columndtmPayDate As Global.System.Data.DataColumn
        
        Private columnstrTaxCode As Global.System.Data.DataColumn
        
        Private columnblnCumulativeTaxBasis As Global.System.Data.DataColumn
        
        Private columnexpdblBFNIEE As Global.System.Data.DataColumn
        
        Private columndblBFGP As Global.System.Data.DataColumn
        
        Private columndblBFTax As Global.System.Data.DataColumn
        
        Private columndblP45GP As Global.System.Data.DataColumn
        
        Private columndblP45Tax As Global.System.Data.DataColumn
        
        Private columndblBasicHrs As Global.System.Data.DataColumn
        
        Private columndblBasicRate As Global.System.Data.DataColumn
        
        Private columndblBasicPay As Global.System.Data.DataColumn
        
        Private columndblSLoanDedn As Global.System.Data.DataColumn
        
        Private columndblTaxGrs As Global.System.Data.DataColumn
        
        Private columndblNIEE As Global.System.Data.DataColumn
        
        Private columndblTax As Global.System.Data.DataColumn
        
        Private columndblSSP As Global.System.Data.DataColumn
        
        Private columndblSMP As Global.System.Data.DataColumn
        
        Private columndblBFRound As Global.System.Data.DataColumn
        
        Private columndblCFRound As Global.System.Data.DataColumn
        
        Private columndblNetPay As Global.System.Data.DataColumn
        
        Private columnlngPayStatus As Global.System.Data.DataColumn
        
        Private columndblTaxCredits As Global.System.Data.DataColumn
        
        Private columnstrPayFrequency As Global.System.Data.DataColumn
        
        Private columnstrNICode As Global.System.Data.DataColumn
        
        Private columnstrPaymentMethod As Global.System.Data.DataColumn
        
        Private columndblNIEeRebate As Global.System.Data.DataColumn
        
        Private columnstrPayrollStatus As Global.System.Data.DataColumn
        
        Private columndblNIEeRefund As Global.System.Data.DataColumn
        
        Private columndblGrossPay As Global.System.Data.DataColumn
        
        Private columndblPensionDeductions As Global.System.Data.DataColumn
        
        Private columndblOtherDeductions As Global.System.Data.DataColumn
        
        Private columnblnForenamesOnPayslip As Global.System.Data.DataColumn
        
        Private columndblBFNIEarnings As Global.System.Data.DataColumn
        
        Private columnexpSumOfdblNIEarnings As Global.System.Data.DataColumn
        
        Private columndblSAP As Global.System.Data.DataColumn
        
        Private columnstrDivisionName As Global.System.Data.DataColumn
        
        Private columnstrLocationName As Global.System.Data.DataColumn
        
        Private columnstrDepartmentName As Global.System.Data.DataColumn
        
        Private columnlngPKCompany As Global.System.Data.DataColumn
        
        Private columnstrEmpStaffNo As Global.System.Data.DataColumn
        
        Private columnstrEmpName As Global.System.Data.DataColumn
        
        Private columnstrSalutation As Global.System.Data.DataColumn
        
        Private columndblHolidayTaken As Global.System.Data.DataColumn
        
        Private columndblBFHolidayTaken As Global.System.Data.DataColumn
        
        Private columnblnHolidayHours As Global.System.Data.DataColumn
        
        Private columnSumOfdblBFHolidayPayCreditsTaken As Global.System.Data.DataColumn
        
        Private columnSumOfdblHolidayPayCreditsAccruedThisPeriod As Global.System.Data.DataColumn
        
        Private columndblHolAllowance As Global.System.Data.DataColumn
        
        Private columnSumOfdblBFHolidayPayCreditsAccrued As Global.System.Data.DataColumn
        
        Private columndblCFHolsTaken As Global.System.Data.DataColumn
        
        Private columnSumOfdblHolidayTaken As Global.System.Data.DataColumn
        
        Private columnSumOfdblHolidayPayCreditsTaken As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLBFNIEEREBATE As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLNIEEREFUND As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLBFNIEEREFUND As Global.System.Data.DataColumn
        
        Private columnblnSinglePayslipPerPage As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLBFNIEARNINGS As Global.System.Data.DataColumn
        
        Private columnSumOfdblHolidayCreditsAdjustment As Global.System.Data.DataColumn
        
        Private columnSumOfdblBFHolCreditsAdjustment As Global.System.Data.DataColumn
        
        Private columndblBFTaxGrs As Global.System.Data.DataColumn
        
        Private columnblnEmployeePayAdvice As Global.System.Data.DataColumn
        
        Private columnstrCompanyEmailAddress As Global.System.Data.DataColumn
        
        Private columnstrEmployeeEmailAddress As Global.System.Data.DataColumn
        
        Private columnstrClientNumber As Global.System.Data.DataColumn
        
        Private columnstrPostcode As Global.System.Data.DataColumn
        
        Private columnExpr1 As Global.System.Data.DataColumn
        
        Private columnstrCompanyEmailPassword As Global.System.Data.DataColumn
        
        Private columnstrEmployeeEmailPassword As Global.System.Data.DataColumn
        
        Private columnblnFinalPayment As Global.System.Data.DataColumn
        
        Private columnstrPayslipMessage As Global.System.Data.DataColumn
        
        Private columnstrSubcontractorVerificationNumber As Global.System.Data.DataColumn
        
        Private columndblSubContractorUTR As Global.System.Data.DataColumn
        
        Private columnblnSubcontractor As Global.System.Data.DataColumn
        
        Private columnlngPKEmployee As Global.System.Data.DataColumn
        
        Private columndblNIER As Global.System.Data.DataColumn
        
        Private columnlngPayWM As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLNIEE As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLNIEEREBATE As Global.System.Data.DataColumn
        
        Private columnblnShowERNI As Global.System.Data.DataColumn
        
        Private columndblOSPP As Global.System.Data.DataColumn
        
        Private columndblASPP As Global.System.Data.DataColumn
        
        Private columnblnEmailPayslipToEmp As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLBFNIER As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLNIERREFUND As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLBFNIERREBATE As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLNIERREBATE As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLBFNIERREFUND As Global.System.Data.DataColumn
        
        Private columnSUMOFDBLNIER As Global.System.Data.DataColumn
        
        Private columnlngMonthNumber As Global.System.Data.DataColumn
        
        Private columndblSSPRecovery As Global.System.Data.DataColumn
        
        Private columndblSMPRecovery As Global.System.Data.DataColumn
        
        Private columndblSMPNIComp As Global.System.Data.DataColumn
        
        Private columndblSPPRecovery As Global.System.Data.DataColumn
        
        Private columndblSPPNIComp As Global.System.Data.DataColumn
        
        Private columndblSAPRecovery As Global.System.Data.DataColumn
        
        Private columndblSAPNIComp As Global.System.Data.DataColumn
        
        Private columndblCalculatedIRReturns As Global.System.Data.DataColumn
        
        Private columndblASPPCompensation As Global.System.Data.DataColumn
        
        Private columndblASPPRecovery As Global.System.Data.DataColumn
        
        Private columndblOSPPCompensation As Global.System.Data.DataColumn
        
        Private columndblOSPPRecovery As Global.System.Data.DataColumn
        
        Private columndblIRPayments As Global.System.Data.DataColumn
        
        Private columnlngFKCompany As Global.System.Data.DataColumn
        
        Private columnExpr2 As Global.System.Data.DataColumn
        
        Private columnlngEoyTotalsMonth As Global.System.Data.DataColumn
        
        Private columnstrSignature As Global.System.Data.DataColumn
        
        Private columnblnPayDirect As Global.System.Data.DataColumn
        
        Private columnstrQuartRptModified As Global.System.Data.DataColumn
        
        Private columnstrQuarterlyRptText As Global.System.Data.DataColumn
        
        Private columnstrWorkTimes As Global.System.Data.DataColumn
        
        Private columnstrWebsite As Global.System.Data.DataColumn
        
        Private columnstrContactSurname As Global.System.Data.DataColumn
        
        Private columnstrForename As Global.System.Data.DataColumn
        
        Private columnlngFKLUTitle As Global.System.Data.DataColumn
        
        Private columnstrTitle As Global.System.Data.DataColumn
        
        Private columnstrAddress1 As Global.System.Data.DataColumn
        
        Private columnstrAddress2 As Global.System.Data.DataColumn
        
        Private columnstrAddress3 As Global.System.Data.DataColumn
        
        Private columnstrAddress4 As Global.System.Data.DataColumn
        
        Private columnimgLogo As Global.System.Data.DataColumn
        
        Private columndblTotalDue As Global.System.Data.DataColumn
        
        Private columnstrEmail As Global.System.Data.DataColumn
        
        Private columndblEOYTotalSSPRecovery As Global.System.Data.DataColumn
        
        Private columnstrFooter As Global.System.Data.DataColumn
        
        Private columnstrLogoLocation As Global.System.Data.DataColumn
        
        Private columnstrTelephoneNumber As Global.System.Data.DataColumn
        
        Private columnstrContactAddress1 As Global.System.Data.DataColumn
        
        Private columnstrContactAddress2 As Global.System.Data.DataColumn
        
        Private columnstrContactAddress3 As Global.System.Data.DataColumn
        
        Private columnstrContactAddress4 As Global.System.Data.DataColumn
        
        Private columnstrContactPostcode As Global.System.Data.DataColumn
        
        Private columnstrCompanyContactSurname As Global.System.Data.DataColumn
        
        Private columnstrCompanyTitle As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnstrAccountOfficeRef = MyBase.Columns("strAccountOfficeRef")
            Me.columnlngPKPay = MyBase.Columns("lngPKPay")
            Me.columnstrCompanyName = MyBase.Columns("strCompanyName")
            Me.columnstrTaxDistrict = MyBase.Columns("strTaxDistrict")
            Me.columnstrTaxRef = MyBase.Columns("strTaxRef")
            Me.columnstrStaffNo = MyBase.Columns("strStaffNo")
            Me.columnstrSurname = MyBase.Columns("strSurname")
            Me.columnstrForenames = MyBase.Columns("strForenames")
            Me.columnstrNINumber = MyBase.Columns("strNINumber")
            Me.columnlngTaxWM = MyBase.Columns("lngTaxWM")
            Me.columndtmPayDate = MyBase.Columns("dtmPayDate")
            Me.columnstrTaxCode = MyBase.Columns("strTaxCode")
            Me.columnblnCumulativeTaxBasis = MyBase.Columns("blnCumulativeTaxBasis")
            Me.columnexpdblBFNIEE = MyBase.Columns("expdblBFNIEE")
            Me.columndblBFGP = MyBase.Columns("dblBFGP")
            Me.columndblBFTax = MyBase.Columns("dblBFTax")
            Me.columndblP45GP = MyBase.Columns("dblP45GP")
            Me.columndblP45Tax = MyBase.Columns("dblP45Tax")
            Me.columndblBasicHrs = MyBase.Columns("dblBasicHrs")
            Me.columndblBasicRate = MyBase.Columns("dblBasicRate")
            Me.columndblBasicPay = MyBase.Columns("dblBasicPay")
            Me.columndblSLoanDedn = MyBase.Columns("dblSLoanDedn")
            Me.columndblTaxGrs = MyBase.Columns("dblTaxGrs")
            Me.columndblNIEE = MyBase.Columns("dblNIEE")
            Me.columndblTax = MyBase.Columns("dblTax")
            Me.columndblSSP = MyBase.Columns("dblSSP")
            Me.columndblSMP = MyBase.Columns("dblSMP")
            Me.columndblBFRound = MyBase.Columns("dblBFRound")
            Me.columndblCFRound = MyBase.Columns("dblCFRound")
            Me.columndblNetPay = MyBase.Columns("dblNetPay")
            Me.columnlngPayStatus = MyBase.Columns("lngPayStatus")
            Me.columndblTaxCredits = MyBase.Columns("dblTaxCredits")
            Me.columnstrPayFrequency = MyBase.Columns("strPayFrequency")
            Me.columnstrNICode = MyBase.Columns("strNICode")
            Me.columnstrPaymentMethod = MyBase.Columns("strPaymentMethod")
            Me.columndblNIEeRebate = MyBase.Columns("dblNIEeRebate")
            Me.columnstrPayrollStatus = MyBase.Columns("strPayrollStatus")
            Me.columndblNIEeRefund = MyBase.Columns("dblNIEeRefund")
            Me.columndblGrossPay = MyBase.Columns("dblGrossPay")
            Me.columndblPensionDeductions = MyBase.Columns("dblPensionDeductions")
            Me.columndblOtherDeductions = MyBase.Columns("dblOtherDeductions")
            Me.columnblnForenamesOnPayslip = MyBase.Columns("blnForenamesOnPayslip")
            Me.columndblBFNIEarnings = MyBase.Columns("dblBFNIEarnings")
            Me.columnexpSumOfdblNIEarnings = MyBase.Columns("expSumOfdblNIEarnings")
            Me.columndblSAP = MyBase.Columns("dblSAP")
            Me.columnstrDivisionName = MyBase.Columns("strDivisionName")
            Me.columnstrLocationName = MyBase.Columns("strLocationName")
            Me.columnstrDepartmentName = MyBase.Columns("strDepartmentName")
            Me.columnlngPKCompany = MyBase.Columns("lngPKCompany")
            Me.columnstrEmpStaffNo = MyBase.Columns("strEmpStaffNo")
            Me.columnstrEmpName = MyBase.Columns("strEmpName")
            Me.columnstrSalutation = MyBase.Columns("strSalutation")
            Me.columndblHolidayTaken = MyBase.Columns("dblHolidayTaken")
            Me.columndblBFHolidayTaken = MyBase.Columns("dblBFHolidayTaken")
            Me.columnblnHolidayHours = MyBase.Columns("blnHolidayHours")
            Me.columnSumOfdblBFHolidayPayCreditsTaken = MyBase.Columns("SumOfdblBFHolidayPayCreditsTaken")
            Me.columnSumOfdblHolidayPayCreditsAccruedThisPeriod = MyBase.Columns("SumOfdblHolidayPayCreditsAccruedThisPeriod")
            Me.columndblHolAllowance = MyBase.Columns("dblHolAllowance")
            Me.columnSumOfdblBFHolidayPayCreditsAccrued = MyBase.Columns("SumOfdblBFHolidayPayCreditsAccrued")
            Me.columndblCFHolsTaken = MyBase.Columns("dblCFHolsTaken")
            Me.columnSumOfdblHolidayTaken = MyBase.Columns("SumOfdblHolidayTaken")
            Me.columnSumOfdblHolidayPayCreditsTaken = MyBase.Columns("SumOfdblHolidayPayCreditsTaken")
            Me.columnSUMOFDBLBFNIEEREBATE = MyBase.Columns("SUMOFDBLBFNIEEREBATE")
            Me.columnSUMOFDBLNIEEREFUND = MyBase.Columns("SUMOFDBLNIEEREFUND")
            Me.columnSUMOFDBLBFNIEEREFUND = MyBase.Columns("SUMOFDBLBFNIEEREFUND")
            Me.columnblnSinglePayslipPerPage = MyBase.Columns("blnSinglePayslipPerPage")
            Me.columnSUMOFDBLBFNIEARNINGS = MyBase.Columns("SUMOFDBLBFNIEARNINGS")
            Me.columnSumOfdblHolidayCreditsAdjustment = MyBase.Columns("SumOfdblHolidayCreditsAdjustment")
            Me.columnSumOfdblBFHolCreditsAdjustment = MyBase.Columns("SumOfdblBFHolCreditsAdjustment")
            Me.columndblBFTaxGrs = MyBase.Columns("dblBFTaxGrs")
            Me.columnblnEmployeePayAdvice = MyBase.Columns("blnEmployeePayAdvice")
            Me.columnstrCompanyEmailAddress = MyBase.Columns("strCompanyEmailAddress")
            Me.columnstrEmployeeEmailAddress = MyBase.Columns("strEmployeeEmailAddress")
            Me.columnstrClientNumber = MyBase.Columns("strClientNumber")
            Me.columnstrPostcode = MyBase.Columns("strPostcode")
            Me.columnExpr1 = MyBase.Columns("Expr1")
            Me.columnstrCompanyEmailPassword = MyBase.Columns("strCompanyEmailPassword")
            Me.columnstrEmployeeEmailPassword = MyBase.Columns("strEmployeeEmailPassword")
            Me.columnblnFinalPayment = MyBase.Columns("blnFinalPayment")
            Me.columnstrPayslipMessage = MyBase.Columns("strPayslipMessage")
            Me.columnstrSubcontractorVerificationNumber = MyBase.Columns("strSubcontractorVerificationNumber")
            Me.columndblSubContractorUTR = MyBase.Columns("dblSubContractorUTR")
            Me.columnblnSubcontractor = MyBase.Columns("blnSubcontractor")
            Me.columnlngPKEmployee = MyBase.Columns("lngPKEmployee")
            Me.columndblNIER = MyBase.Columns("dblNIER")
            Me.columnlngPayWM = MyBase.Columns("lngPayWM")
            Me.columnSUMOFDBLNIEE = MyBase.Columns("SUMOFDBLNIEE")
            Me.columnSUMOFDBLNIEEREBATE = MyBase.Columns("SUMOFDBLNIEEREBATE")
            Me.columnblnShowERNI = MyBase.Columns("blnShowERNI")
            Me.columndblOSPP = MyBase.Columns("dblOSPP")
            Me.columndblASPP = MyBase.Columns("dblASPP")
            Me.columnblnEmailPayslipToEmp = MyBase.Columns("blnEmailPayslipToEmp")
            Me.columnSUMOFDBLBFNIER = MyBase.Columns("SUMOFDBLBFNIER")
            Me.columnSUMOFDBLNIERREFUND = MyBase.Columns("SUMOFDBLNIERREFUND")
            Me.columnSUMOFDBLBFNIERREBATE = MyBase.Columns("SUMOFDBLBFNIERREBATE")
            Me.columnSUMOFDBLNIERREBATE = MyBase.Columns("SUMOFDBLNIERREBATE")
            Me.columnSUMOFDBLBFNIERREFUND = MyBase.Columns("SUMOFDBLBFNIERREFUND")
            Me.columnSUMOFDBLNIER = MyBase.Columns("SUMOFDBLNIER")
            Me.columnlngMonthNumber = MyBase.Columns("lngMonthNumber")
            Me.columndblSSPRecovery = MyBase.Columns("dblSSPRecovery")
            Me.columndblSMPRecovery = MyBase.Columns("dblSMPRecovery")
            Me.columndblSMPNIComp = MyBase.Columns("dblSMPNIComp")
            Me.columndblSPPRecovery = MyBase.Columns("dblSPPRecovery")
            Me.columndblSPPNIComp = MyBase.Columns("dblSPPNIComp")
            Me.columndblSAPRecovery = MyBase.Columns("dblSAPRecovery")
            Me.columndblSAPNIComp = MyBase.Columns("dblSAPNIComp")
            Me.columndblCalculatedIRReturns = MyBase.Columns("dblCalculatedIRReturns")
            Me.columndblASPPCompensation = MyBase.Columns("dblASPPCompensation")
            Me.columndblASPPRecovery = MyBase.Columns("dblASPPRecovery")
            Me.columndblOSPPCompensation = MyBase.Columns("dblOSPPCompensation")
            Me.columndblOSPPRecovery = MyBase.Columns("dblOSPPRecovery")
            Me.columndblIRPayments = MyBase.Columns("dblIRPayments")
            Me.columnlngFKCompany = MyBase.Columns("lngFKCompany")
            Me.columnExpr2 = MyBase.Columns("Expr2")
            Me.columnlngEoyTotalsMonth = MyBase.Columns("lngEoyTotalsMonth")
            Me.columnstrSignature = MyBase.Columns("strSignature")
            Me.columnblnPayDirect = MyBase.Columns("blnPayDirect")
            Me.columnstrQuartRptModified = MyBase.Columns("strQuartRptModified")
            Me.columnstrQuarterlyRptText = MyBase.Columns("strQuarterlyRptText")
            Me.columnstrWorkTimes = MyBase.Columns("strWorkTimes")
            Me.columnstrWebsite = MyBase.Columns("strWebsite")
            Me.columnstrContactSurname = MyBase.Columns("strContactSurname")
            Me.columnstrForename = MyBase.Columns("strForename")
            Me.columnlngFKLUTitle = MyBase.Columns("lngFKLUTitle")
            Me.columnstrTitle = MyBase.Columns("strTitle")
            Me.columnstrAddress1 = MyBase.Columns("strAddress1")
            Me.columnstrAddress2 = MyBase.Columns("strAddress2")
            Me.columnstrAddress3 = MyBase.Columns("strAddress3")
            Me.columnstrAddress4 = MyBase.Columns("strAddress4")
            Me.columnimgLogo = MyBase.Columns("imgLogo")
            Me.columndblTotalDue = MyBase.Columns("dblTotalDue")
            Me.columnstrEmail = MyBase.Columns("strEmail")
            Me.columndblEOYTotalSSPRecovery = MyBase.Columns("dblEOYTotalSSPRecovery")
            Me.columnstrFooter = MyBase.Columns("strFooter")
            Me.columnstrLogoLocation = MyBase.Columns("strLogoLocation")
            Me.columnstrTelephoneNumber = MyBase.Columns("strTelephoneNumber")
            Me.columnstrContactAddress1 = MyBase.Columns("strContactAddress1")
            Me.columnstrContactAddress2 = MyBase.Columns("strContactAddress2")
            Me.columnstrContactAddress3 = MyBase.Columns("strContactAddress3")
            Me.columnstrContactAddress4 = MyBase.Columns("strContactAddress4")
            Me.columnstrContactPostcode = MyBase.Columns("strContactPostcode")
            Me.columnstrCompanyContactSurname = MyBase.Columns("strCompanyContactSurname")
            Me.columnstrCompanyTitle = MyBase.Columns("strCompanyTitle")
        End Sub
        
    End Class
    
End Class
