Option Strict Off
Option Explicit On

Partial Public Class qryrReportSSRSSageSelfSealPayslip
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSSageSelfSealPayslipDataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportSSRSSageSelfSealPayslipRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function AddqryReportSSRSSageSelfSealPayslipRow( _
                    ByVal strCompanyName As String,  _
                    ByVal strStaffNo As String,  _
                    ByVal strSurname As String,  _
                    ByVal strForenames As String,  _
                    ByVal strNINumber As String,  _
                    ByVal lngTaxWM As Integer,  _
                    ByVal dtmPayDate As Date,  _
                    ByVal strTaxCode As String,  _
                    ByVal blnCumulativeTaxBasis As Boolean,  _
                    ByVal expdblBFNIEE As Double,  _
                    ByVal dblBFGP As Double,  _
                    ByVal dblBFTax As Double,  _
                    ByVal dblP45GP As Double,  _
                    ByVal dblP45Tax As Double,  _
                    ByVal dblBasicHrs As Double,  _
                    ByVal dblBasicRate As Double,  _
                    ByVal dblBasicPay As Double,  _
                    ByVal dblSLoanDedn As Double,  _
                    ByVal dblTaxGrs As Double,  _
                    ByVal dblNIEE As Double,  _
                    ByVal dblTax As Double,  _
                    ByVal dblSSP As Double,  _
                    ByVal dblSMP As Double,  _
                    ByVal dblBFRound As Double,  _
                    ByVal dblCFRound As Double,  _
                    ByVal dblNetPay As Double,  _
                    ByVal lngPayStatus As Integer,  _
                    ByVal dblTaxCredits As Double,  _
                    ByVal strPayFrequency As String,  _
                    ByVal strNICode As String,  _
                    ByVal strPaymentMethod As String,  _
                    ByVal dblNIEeRebate As Double,  _
                    ByVal strPayrollStatus As String,  _
                    ByVal dblNIEeRefund As Double,  _
                    ByVal dblGrossPay As Double,  _
                    ByVal dblPensionDeductions As Double,  _
                    ByVal dblOtherDeductions As Double,  _
                    ByVal blnForenamesOnPayslip As Boolean,  _
                    ByVal dblBFNIEarnings As Double,  _
                    ByVal expSumOfdblNIEarnings As Double,  _
                    ByVal dblSAP As Double,  _
                    ByVal strDivisionName As String,  _
                    ByVal strLocationName As String,  _
                    ByVal strDepartmentName As String,  _
                    ByVal strEmpStaffNo As String,  _
                    ByVal strEmpName As String,  _
                    ByVal strSalutation As String,  _
                    ByVal dblHolidayTaken As Double,  _
                    ByVal dblBFHolidayTaken As Double,  _
                    ByVal blnHolidayHours As Boolean,  _
                    ByVal SUMOFDBLBFNIEEREBATE As Double,  _
                    ByVal SUMOFDBLNIEEREFUND As Double,  _
                    ByVal SUMOFDBLBFNIEEREFUND As Double,  _
                    ByVal blnSinglePayslipPerPage As Boolean,  _
                    ByVal SUMOFDBLBFNIEARNINGS As Double,  _
                    ByVal dblBFTaxGrs As Double,  _
                    ByVal blnEmployeePayAdvice As Boolean,  _
                    ByVal strCompanyEmailAddress As String,  _
                    ByVal strEmployeeEmailAddress As String,  _
                    ByVal strClientNumber As String,  _
                    ByVal strPostcode As String,  _
                    ByVal Expr1 As String,  _
                    ByVal strCompanyEmailPassword As String,  _
                    ByVal strEmployeeEmailPassword As String,  _
                    ByVal blnFinalPayment As Boolean,  _
                    ByVal strPayslipMessage As String,  _
                    ByVal strSubcontractorVerificationNumber As String,  _
                    ByVal dblSubContractorUTR As Double,  _
                    ByVal blnSubcontractor As Boolean,  _
                    ByVal dblNIER As Double,  _
                    ByVal lngPayWM As Integer,  _
                    ByVal SUMOFDBLNIEE As Double,  _
                    ByVal SUMOFDBLNIEEREBATE As Double,  _
                    ByVal blnShowERNI As Boolean,  _
                    ByVal dblOSPP As Double,  _
                    ByVal blnEmailPayslipToEmp As Boolean,  _
                    ByVal strAddress1 As String,  _
                    ByVal strAddress2 As String,  _
                    ByVal strAddress3 As String,  _
                    ByVal strAddress4 As String,  _
                    ByVal strEmpPostcode As String,  _
                    ByVal strShortCode As String,  _
                    ByVal dblRemainingAdditions As Double,  _
                    ByVal strDescription1 As String,  _
                    ByVal dblNoHours1 As Double,  _
                    ByVal dblRate1 As Double,  _
                    ByVal dblAmount1 As Double,  _
                    ByVal strDescription2 As String,  _
                    ByVal dblNoHours2 As Double,  _
                    ByVal dblAmount15 As Double,  _
                    ByVal dblRate15 As Double,  _
                    ByVal dblNoHours15 As Double,  _
                    ByVal strDescription15 As String,  _
                    ByVal dblAmount14 As Double,  _
                    ByVal dblRate14 As Double,  _
                    ByVal dblNoHours14 As Double,  _
                    ByVal strDescription14 As String,  _
                    ByVal dblAmount13 As Double,  _
                    ByVal dblRate13 As Double,  _
                    ByVal dblNoHours13 As Double,  _
                    ByVal strDescription13 As String,  _
                    ByVal dblAmount12 As Double,  _
                    ByVal dblRate12 As Double,  _
                    ByVal dblNoHours12 As Double,  _
                    ByVal strDescription12 As String,  _
                    ByVal dblAmount11 As Double,  _
                    ByVal dblRate11 As Double,  _
                    ByVal dblNoHours11 As Double,  _
                    ByVal strDescription11 As String,  _
                    ByVal dblAmount10 As Double,  _
                    ByVal dblRate10 As Double,  _
                    ByVal dblNoHours10 As Double,  _
                    ByVal strDescription10 As String,  _
                    ByVal dblAmount9 As Double,  _
                    ByVal dblRate9 As Double,  _
                    ByVal dblNoHours9 As Double,  _
                    ByVal strDescription9 As String,  _
                    ByVal dblAmount8 As Double,  _
                    ByVal dblRate8 As Double,  _
                    ByVal dblNoHours8 As Double,  _
                    ByVal strDescription8 As String,  _
                    ByVal dblAmount7 As Double,  _
                    ByVal dblRate7 As Double,  _
                    ByVal dblNoHours7 As Double,  _
                    ByVal strDescription7 As String,  _
                    ByVal dblAmount6 As Double,  _
                    ByVal dblRate6 As Double,  _
                    ByVal dblNoHours6 As Double,  _
                    ByVal strDescription6 As String,  _
                    ByVal dblAmount5 As Double,  _
                    ByVal dblRate5 As Double,  _
                    ByVal dblNoHours5 As Double,  _
                    ByVal strDescription5 As String,  _
                    ByVal dblAmount4 As Double,  _
                    ByVal dblRate4 As Double,  _
                    ByVal dblNoHours4 As Double,  _
                    ByVal strDescription4 As String,  _
                    ByVal dblAmount3 As Double,  _
                    ByVal dblRate3 As Double,  _
                    ByVal dblNoHours3 As Double,  _
                    ByVal strDescription3 As String,  _
                    ByVal dblAmount2 As Double,  _
                    ByVal dblRate2 As Double,  _
                    ByVal dblDedAmount7 As Double,  _
                    ByVal blnAdminCharge7 As Boolean,  _
                    ByVal strDedDescription7 As String,  _
                    ByVal dblDedAmount6 As Double,  _
                    ByVal blnAdminCharge6 As Boolean,  _
                    ByVal strDedDescription6 As String,  _
                    ByVal dblDedAmount5 As Double,  _
                    ByVal blnAdminCharge5 As Boolean,  _
                    ByVal strDedDescription5 As String,  _
                    ByVal dblDedAmount4 As Double,  _
                    ByVal blnAdminCharge4 As Boolean,  _
                    ByVal strDedDescription4 As String,  _
                    ByVal dblDedAmount3 As Double,  _
                    ByVal blnAdminCharge3 As Boolean,  _
                    ByVal strDedDescription3 As String,  _
                    ByVal dblDedAmount2 As Double,  _
                    ByVal blnAdminCharge2 As Boolean,  _
                    ByVal strDedDescription2 As String,  _
                    ByVal dblDedAmount1 As Double,  _
                    ByVal blnAdminCharge1 As Boolean,  _
                    ByVal strDedDescription1 As String,  _
                    ByVal dblRemainingDeductions As Double,  _
                    ByVal dblMPER2 As Double,  _
                    ByVal dblMPEE2 As Double,  _
                    ByVal strPensionFundName2 As String,  _
                    ByVal dblMPER1 As Double,  _
                    ByVal dblMPEE1 As Double,  _
                    ByVal strPensionFundName1 As String,  _
                    ByVal strTitle As String,  _
                    ByVal imgLogo() As Byte,  _
                    ByVal strMessage As String,  _
                    ByVal SUMOFDBLHOLIDAYTAKEN As Double,  _
                    ByVal blnShowHolidayPay As Boolean,  _
                    ByVal blnShowPayMethod As Boolean,  _
                    ByVal strPensionFundName3 As String,  _
                    ByVal dblMPEE3 As Double,  _
                    ByVal dblMPER3 As Double,  _
                    ByVal dblSharedPL As Double,  _
                    ByVal blnShowHolidayCredits As Boolean,  _
                    ByVal SumOfdblHolidayPayCreditsAccruedThisPeriod As Double,  _
                    ByVal SumOfdblBFHolidayPayCreditsAccrued As Double,  _
                    ByVal SumOfdblBFHolidayPayCreditsTaken As Double,  _
                    ByVal SumOfdblHolidayPayCreditsTaken As Double,  _
                    ByVal SumOfdblBFHolCreditsAdjustment As Double,  _
                    ByVal SumOfdblHolidayCreditsAdjustment As Double) As qryReportSSRSSageSelfSealPayslipRow
            Dim rowqryReportSSRSSageSelfSealPayslipRow As qryReportSSRSSageSelfSealPayslipRow = CType(Me.NewRow,qryReportSSRSSageSelfSealPayslipRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, strCompanyName, strStaffNo, strSurname, strForenames, strNINumber, lngTaxWM, dtmPayDate, strTaxCode, blnCumulativeTaxBasis, expdblBFNIEE, dblBFGP, dblBFTax, dblP45GP, dblP45Tax, dblBasicHrs, dblBasicRate, dblBasicPay, dblSLoanDedn, dblTaxGrs, dblNIEE, dblTax, dblSSP, dblSMP, dblBFRound, dblCFRound, dblNetPay, lngPayStatus, dblTaxCredits, strPayFrequency, strNICode, strPaymentMethod, dblNIEeRebate, strPayrollStatus, dblNIEeRefund, dblGrossPay, dblPensionDeductions, dblOtherDeductions, blnForenamesOnPayslip, dblBFNIEarnings, expSumOfdblNIEarnings, dblSAP, strDivisionName, strLocationName, strDepartmentName, Nothing, strEmpStaffNo, strEmpName, strSalutation, dblHolidayTaken, dblBFHolidayTaken, blnHolidayHours, SUMOFDBLBFNIEEREBATE, SUMOFDBLNIEEREFUND, SUMOFDBLBFNIEEREFUND, blnSinglePayslipPerPage, SUMOFDBLBFNIEARNINGS, dblBFTaxGrs, blnEmployeePayAdvice, strCompanyEmailAddress, strEmployeeEmailAddress, strClientNumber, strPostcode, Expr1, strCompanyEmailPassword, strEmployeeEmailPassword, blnFinalPayment, strPayslipMessage, strSubcontractorVerificationNumber, dblSubContractorUTR, blnSubcontractor, Nothing, dblNIER, lngPayWM, SUMOFDBLNIEE, SUMOFDBLNIEEREBATE, blnShowERNI, dblOSPP, blnEmailPayslipToEmp, strAddress1, strAddress2, strAddress3, strAddress4, strEmpPostcode, strShortCode, dblRemainingAdditions, strDescription1, dblNoHours1, dblRate1, dblAmount1, strDescription2, dblNoHours2, dblAmount15, dblRate15, dblNoHours15, strDescription15, dblAmount14, dblRate14, dblNoHours14, strDescription14, dblAmount13, dblRate13, dblNoHours13, strDescription13, dblAmount12, dblRate12, dblNoHours12, strDescription12, dblAmount11, dblRate11, dblNoHours11, strDescription11, dblAmount10, dblRate10, dblNoHours10, strDescription10, dblAmount9, dblRate9, dblNoHours9, strDescription9, dblAmount8, dblRate8, dblNoHours8, strDescription8, dblAmount7, dblRate7, dblNoHours7, strDescription7, dblAmount6, dblRate6, dblNoHours6, strDescription6, dblAmount5, dblRate5, dblNoHours5, strDescription5, dblAmount4, dblRate4, dblNoHours4, strDescription4, dblAmount3, dblRate3, dblNoHours3, strDescription3, dblAmount2, dblRate2, dblDedAmount7, blnAdminCharge7, strDedDescription7, dblDedAmount6, blnAdminCharge6, strDedDescription6, dblDedAmount5, blnAdminCharge5, strDedDescription5, dblDedAmount4, blnAdminCharge4, strDedDescription4, dblDedAmount3, blnAdminCharge3, strDedDescription3, dblDedAmount2, blnAdminCharge2, strDedDescription2, dblDedAmount1, blnAdminCharge1, strDedDescription1, dblRemainingDeductions, dblMPER2, dblMPEE2, strPensionFundName2, dblMPER1, dblMPEE1, strPensionFundName1, strTitle, imgLogo, strMessage, SUMOFDBLHOLIDAYTAKEN, blnShowHolidayPay, blnShowPayMethod, strPensionFundName3, dblMPEE3, dblMPER3, dblSharedPL, blnShowHolidayCredits, SumOfdblHolidayPayCreditsAccruedThisPeriod, SumOfdblBFHolidayPayCreditsAccrued, SumOfdblBFHolidayPayCreditsTaken, SumOfdblHolidayPayCreditsTaken, SumOfdblBFHolCreditsAdjustment, SumOfdblHolidayCreditsAdjustment}
            rowqryReportSSRSSageSelfSealPayslipRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowqryReportSSRSSageSelfSealPayslipRow)
            Return rowqryReportSSRSSageSelfSealPayslipRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As qryReportSSRSSageSelfSealPayslipDataTable = CType(MyBase.Clone,qryReportSSRSSageSelfSealPayslipDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New qryReportSSRSSageSelfSealPayslipDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnlngPKPay = MyBase.Columns("lngPKPay")
            Me.columnstrCompanyName = MyBase.Columns("strCompanyName")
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
            Me.columnSUMOFDBLBFNIEEREBATE = MyBase.Columns("SUMOFDBLBFNIEEREBATE")
            Me.columnSUMOFDBLNIEEREFUND = MyBase.Columns("SUMOFDBLNIEEREFUND")
            Me.columnSUMOFDBLBFNIEEREFUND = MyBase.Columns("SUMOFDBLBFNIEEREFUND")
            Me.columnblnSinglePayslipPerPage = MyBase.Columns("blnSinglePayslipPerPage")
            Me.columnSUMOFDBLBFNIEARNINGS = MyBase.Columns("SUMOFDBLBFNIEARNINGS")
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
            Me.columnblnEmailPayslipToEmp = MyBase.Columns("blnEmailPayslipToEmp")
            Me.columnstrAddress1 = MyBase.Columns("strAddress1")
            Me.columnstrAddress2 = MyBase.Columns("strAddress2")
            Me.columnstrAddress3 = MyBase.Columns("strAddress3")
            Me.columnstrAddress4 = MyBase.Columns("strAddress4")
            Me.columnstrEmpPostcode = MyBase.Columns("strEmpPostcode")
            Me.columnstrShortCode = MyBase.Columns("strShortCode")
            Me.columndblRemainingAdditions = MyBase.Columns("dblRemainingAdditions")
            Me.columnstrDescription1 = MyBase.Columns("strDescription1")
            Me.columndblNoHours1 = MyBase.Columns("dblNoHours1")
            Me.columndblRate1 = MyBase.Columns("dblRate1")
            Me.columndblAmount1 = MyBase.Columns("dblAmount1")
            Me.columnstrDescription2 = MyBase.Columns("strDescription2")
            Me.columndblNoHours2 = MyBase.Columns("dblNoHours2")
            Me.columndblAmount15 = MyBase.Columns("dblAmount15")
            Me.columndblRate15 = MyBase.Columns("dblRate15")
            Me.columndblNoHours15 = MyBase.Columns("dblNoHours15")
            Me.columnstrDescription15 = MyBase.Columns("strDescription15")
            Me.columndblAmount14 = MyBase.Columns("dblAmount14")
            Me.columndblRate14 = MyBase.Columns("dblRate14")
            Me.columndblNoHours14 = MyBase.Columns("dblNoHours14")
            Me.columnstrDescription14 = MyBase.Columns("strDescription14")
            Me.columndblAmount13 = MyBase.Columns("dblAmount13")
            Me.columndblRate13 = MyBase.Columns("dblRate13")
            Me.columndblNoHours13 = MyBase.Columns("dblNoHours13")
            Me.columnstrDescription13 = MyBase.Columns("strDescription13")
            Me.columndblAmount12 = MyBase.Columns("dblAmount12")
            Me.columndblRate12 = MyBase.Columns("dblRate12")
            Me.columndblNoHours12 = MyBase.Columns("dblNoHours12")
            Me.columnstrDescription12 = MyBase.Columns("strDescription12")
            Me.columndblAmount11 = MyBase.Columns("dblAmount11")
            Me.columndblRate11 = MyBase.Columns("dblRate11")
            Me.columndblNoHours11 = MyBase.Columns("dblNoHours11")
            Me.columnstrDescription11 = MyBase.Columns("strDescription11")
            Me.columndblAmount10 = MyBase.Columns("dblAmount10")
            Me.columndblRate10 = MyBase.Columns("dblRate10")
            Me.columndblNoHours10 = MyBase.Columns("dblNoHours10")
            Me.columnstrDescription10 = MyBase.Columns("strDescription10")
            Me.columndblAmount9 = MyBase.Columns("dblAmount9")
            Me.columndblRate9 = MyBase.Columns("dblRate9")
            Me.columndblNoHours9 = MyBase.Columns("dblNoHours9")
            Me.columnstrDescription9 = MyBase.Columns("strDescription9")
            Me.columndblAmount8 = MyBase.Columns("dblAmount8")
            Me.columndblRate8 = MyBase.Columns("dblRate8")
            Me.columndblNoHours8 = MyBase.Columns("dblNoHours8")
            Me.columnstrDescription8 = MyBase.Columns("strDescription8")
            Me.columndblAmount7 = MyBase.Columns("dblAmount7")
            Me.columndblRate7 = MyBase.Columns("dblRate7")
            Me.columndblNoHours7 = MyBase.Columns("dblNoHours7")
            Me.columnstrDescription7 = MyBase.Columns("strDescription7")
            Me.columndblAmount6 = MyBase.Columns("dblAmount6")
            Me.columndblRate6 = MyBase.Columns("dblRate6")
            Me.columndblNoHours6 = MyBase.Columns("dblNoHours6")
            Me.columnstrDescription6 = MyBase.Columns("strDescription6")
            Me.columndblAmount5 = MyBase.Columns("dblAmount5")
            Me.columndblRate5 = MyBase.Columns("dblRate5")
            Me.columndblNoHours5 = MyBase.Columns("dblNoHours5")
            Me.columnstrDescription5 = MyBase.Columns("strDescription5")
            Me.columndblAmount4 = MyBase.Columns("dblAmount4")
            Me.columndblRate4 = MyBase.Columns("dblRate4")
            Me.columndblNoHours4 = MyBase.Columns("dblNoHours4")
            Me.columnstrDescription4 = MyBase.Columns("strDescription4")
            Me.columndblAmount3 = MyBase.Columns("dblAmount3")
            Me.columndblRate3 = MyBase.Columns("dblRate3")
            Me.columndblNoHours3 = MyBase.Columns("dblNoHours3")
            Me.columnstrDescription3 = MyBase.Columns("strDescription3")
            Me.columndblAmount2 = MyBase.Columns("dblAmount2")
            Me.columndblRate2 = MyBase.Columns("dblRate2")
            Me.columndblDedAmount7 = MyBase.Columns("dblDedAmount7")
            Me.columnblnAdminCharge7 = MyBase.Columns("blnAdminCharge7")
            Me.columnstrDedDescription7 = MyBase.Columns("strDedDescription7")
            Me.columndblDedAmount6 = MyBase.Columns("dblDedAmount6")
            Me.columnblnAdminCharge6 = MyBase.Columns("blnAdminCharge6")
            Me.columnstrDedDescription6 = MyBase.Columns("strDedDescription6")
            Me.columndblDedAmount5 = MyBase.Columns("dblDedAmount5")
            Me.columnblnAdminCharge5 = MyBase.Columns("blnAdminCharge5")
            Me.columnstrDedDescription5 = MyBase.Columns("strDedDescription5")
            Me.columndblDedAmount4 = MyBase.Columns("dblDedAmount4")
            Me.columnblnAdminCharge4 = MyBase.Columns("blnAdminCharge4")
            Me.columnstrDedDescription4 = MyBase.Columns("strDedDescription4")
            Me.columndblDedAmount3 = MyBase.Columns("dblDedAmount3")
            Me.columnblnAdminCharge3 = MyBase.Columns("blnAdminCharge3")
            Me.columnstrDedDescription3 = MyBase.Columns("strDedDescription3")
            Me.columndblDedAmount2 = MyBase.Columns("dblDedAmount2")
            Me.columnblnAdminCharge2 = MyBase.Columns("blnAdminCharge2")
            Me.columnstrDedDescription2 = MyBase.Columns("strDedDescription2")
            Me.columndblDedAmount1 = MyBase.Columns("dblDedAmount1")
            Me.columnblnAdminCharge1 = MyBase.Columns("blnAdminCharge1")
            Me.columnstrDedDescription1 = MyBase.Columns("strDedDescription1")
            Me.columndblRemainingDeductions = MyBase.Columns("dblRemainingDeductions")
            Me.columndblMPER2 = MyBase.Columns("dblMPER2")
            Me.columndblMPEE2 = MyBase.Columns("dblMPEE2")
            Me.columnstrPensionFundName2 = MyBase.Columns("strPensionFundName2")
            Me.columndblMPER1 = MyBase.Columns("dblMPER1")
            Me.columndblMPEE1 = MyBase.Columns("dblMPEE1")
            Me.columnstrPensionFundName1 = MyBase.Columns("strPensionFundName1")
            Me.columnstrTitle = MyBase.Columns("strTitle")
            Me.columnimgLogo = MyBase.Columns("imgLogo")
            Me.columnstrMessage = MyBase.Columns("strMessage")
            Me.columnSUMOFDBLHOLIDAYTAKEN = MyBase.Columns("SUMOFDBLHOLIDAYTAKEN")
            Me.columnblnShowHolidayPay = MyBase.Columns("blnShowHolidayPay")
            Me.columnblnShowPayMethod = MyBase.Columns("blnShowPayMethod")
            Me.columnstrPensionFundName3 = MyBase.Columns("strPensionFundName3")
            Me.columndblMPEE3 = MyBase.Columns("dblMPEE3")
            Me.columndblMPER3 = MyBase.Columns("dblMPER3")
            Me.columndblSharedPL = MyBase.Columns("dblSharedPL")
            Me.columnblnShowHolidayCredits = MyBase.Columns("blnShowHolidayCredits")
            Me.columnSumOfdblHolidayPayCreditsAccruedThisPeriod = MyBase.Columns("SumOfdblHolidayPayCreditsAccruedThisPeriod")
            Me.columnSumOfdblBFHolidayPayCreditsAccrued = MyBase.Columns("SumOfdblBFHolidayPayCreditsAccrued")
            Me.columnSumOfdblBFHolidayPayCreditsTaken = MyBase.Columns("SumOfdblBFHolidayPayCreditsTaken")
            Me.columnSumOfdblHolidayPayCreditsTaken = MyBase.Columns("SumOfdblHolidayPayCreditsTaken")
            Me.columnSumOfdblBFHolCreditsAdjustment = MyBase.Columns("SumOfdblBFHolCreditsAdjustment")
            Me.columnSumOfdblHolidayCreditsAdjustment = MyBase.Columns("SumOfdblHolidayCreditsAdjustment")
        End Sub
        
    End Class
    
End Class
