Partial Public Class talmevik1213DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSSageSelfSealPayslipDataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportSSRSSageSelfSealPayslipRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnlngPKPay = New Global.System.Data.DataColumn("lngPKPay", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKPay)
            Me.columnstrCompanyName = New Global.System.Data.DataColumn("strCompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyName)
            Me.columnstrStaffNo = New Global.System.Data.DataColumn("strStaffNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrStaffNo)
            Me.columnstrSurname = New Global.System.Data.DataColumn("strSurname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSurname)
            Me.columnstrForenames = New Global.System.Data.DataColumn("strForenames", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrForenames)
            Me.columnstrNINumber = New Global.System.Data.DataColumn("strNINumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNINumber)
            Me.columnlngTaxWM = New Global.System.Data.DataColumn("lngTaxWM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngTaxWM)
            Me.columndtmPayDate = New Global.System.Data.DataColumn("dtmPayDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtmPayDate)
            Me.columnstrTaxCode = New Global.System.Data.DataColumn("strTaxCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxCode)
            Me.columnblnCumulativeTaxBasis = New Global.System.Data.DataColumn("blnCumulativeTaxBasis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnCumulativeTaxBasis)
            Me.columnexpdblBFNIEE = New Global.System.Data.DataColumn("expdblBFNIEE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpdblBFNIEE)
            Me.columndblBFGP = New Global.System.Data.DataColumn("dblBFGP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFGP)
            Me.columndblBFTax = New Global.System.Data.DataColumn("dblBFTax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFTax)
            Me.columndblP45GP = New Global.System.Data.DataColumn("dblP45GP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblP45GP)
            Me.columndblP45Tax = New Global.System.Data.DataColumn("dblP45Tax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblP45Tax)
            Me.columndblBasicHrs = New Global.System.Data.DataColumn("dblBasicHrs", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBasicHrs)
            Me.columndblBasicRate = New Global.System.Data.DataColumn("dblBasicRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBasicRate)
            Me.columndblBasicPay = New Global.System.Data.DataColumn("dblBasicPay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBasicPay)
            Me.columndblSLoanDedn = New Global.System.Data.DataColumn("dblSLoanDedn", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSLoanDedn)
            Me.columndblTaxGrs = New Global.System.Data.DataColumn("dblTaxGrs", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTaxGrs)
            Me.columndblNIEE = New Global.System.Data.DataColumn("dblNIEE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIEE)
            Me.columndblTax = New Global.System.Data.DataColumn("dblTax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTax)
            Me.columndblSSP = New Global.System.Data.DataColumn("dblSSP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSSP)
            Me.columndblSMP = New Global.System.Data.DataColumn("dblSMP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSMP)
            Me.columndblBFRound = New Global.System.Data.DataColumn("dblBFRound", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFRound)
            Me.columndblCFRound = New Global.System.Data.DataColumn("dblCFRound", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblCFRound)
            Me.columndblNetPay = New Global.System.Data.DataColumn("dblNetPay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNetPay)
            Me.columnlngPayStatus = New Global.System.Data.DataColumn("lngPayStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPayStatus)
            Me.columndblTaxCredits = New Global.System.Data.DataColumn("dblTaxCredits", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTaxCredits)
            Me.columnstrPayFrequency = New Global.System.Data.DataColumn("strPayFrequency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPayFrequency)
            Me.columnstrNICode = New Global.System.Data.DataColumn("strNICode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNICode)
            Me.columnstrPaymentMethod = New Global.System.Data.DataColumn("strPaymentMethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPaymentMethod)
            Me.columndblNIEeRebate = New Global.System.Data.DataColumn("dblNIEeRebate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIEeRebate)
            Me.columnstrPayrollStatus = New Global.System.Data.DataColumn("strPayrollStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPayrollStatus)
            Me.columndblNIEeRefund = New Global.System.Data.DataColumn("dblNIEeRefund", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIEeRefund)
            Me.columndblGrossPay = New Global.System.Data.DataColumn("dblGrossPay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblGrossPay)
            Me.columndblPensionDeductions = New Global.System.Data.DataColumn("dblPensionDeductions", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPensionDeductions)
            Me.columndblOtherDeductions = New Global.System.Data.DataColumn("dblOtherDeductions", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblOtherDeductions)
            Me.columnblnForenamesOnPayslip = New Global.System.Data.DataColumn("blnForenamesOnPayslip", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnForenamesOnPayslip)
            Me.columndblBFNIEarnings = New Global.System.Data.DataColumn("dblBFNIEarnings", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFNIEarnings)
            Me.columnexpSumOfdblNIEarnings = New Global.System.Data.DataColumn("expSumOfdblNIEarnings", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpSumOfdblNIEarnings)
            Me.columndblSAP = New Global.System.Data.DataColumn("dblSAP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSAP)
            Me.columnstrDivisionName = New Global.System.Data.DataColumn("strDivisionName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDivisionName)
            Me.columnstrLocationName = New Global.System.Data.DataColumn("strLocationName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrLocationName)
            Me.columnstrDepartmentName = New Global.System.Data.DataColumn("strDepartmentName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDepartmentName)
            Me.columnlngPKCompany = New Global.System.Data.DataColumn("lngPKCompany", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKCompany)
            Me.columnstrEmpStaffNo = New Global.System.Data.DataColumn("strEmpStaffNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmpStaffNo)
            Me.columnstrEmpName = New Global.System.Data.DataColumn("strEmpName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmpName)
            Me.columnstrSalutation = New Global.System.Data.DataColumn("strSalutation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSalutation)
            Me.columndblHolidayTaken = New Global.System.Data.DataColumn("dblHolidayTaken", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblHolidayTaken)
            Me.columndblBFHolidayTaken = New Global.System.Data.DataColumn("dblBFHolidayTaken", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFHolidayTaken)
            Me.columnblnHolidayHours = New Global.System.Data.DataColumn("blnHolidayHours", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnHolidayHours)
            Me.columnSUMOFDBLBFNIEEREBATE = New Global.System.Data.DataColumn("SUMOFDBLBFNIEEREBATE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLBFNIEEREBATE)
            Me.columnSUMOFDBLNIEEREFUND = New Global.System.Data.DataColumn("SUMOFDBLNIEEREFUND", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLNIEEREFUND)
            Me.columnSUMOFDBLBFNIEEREFUND = New Global.System.Data.DataColumn("SUMOFDBLBFNIEEREFUND", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLBFNIEEREFUND)
            Me.columnblnSinglePayslipPerPage = New Global.System.Data.DataColumn("blnSinglePayslipPerPage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnSinglePayslipPerPage)
            Me.columnSUMOFDBLBFNIEARNINGS = New Global.System.Data.DataColumn("SUMOFDBLBFNIEARNINGS", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLBFNIEARNINGS)
            Me.columndblBFTaxGrs = New Global.System.Data.DataColumn("dblBFTaxGrs", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFTaxGrs)
            Me.columnblnEmployeePayAdvice = New Global.System.Data.DataColumn("blnEmployeePayAdvice", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnEmployeePayAdvice)
            Me.columnstrCompanyEmailAddress = New Global.System.Data.DataColumn("strCompanyEmailAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyEmailAddress)
            Me.columnstrEmployeeEmailAddress = New Global.System.Data.DataColumn("strEmployeeEmailAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmployeeEmailAddress)
            Me.columnstrClientNumber = New Global.System.Data.DataColumn("strClientNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrClientNumber)
            Me.columnstrPostcode = New Global.System.Data.DataColumn("strPostcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPostcode)
            Me.columnExpr1 = New Global.System.Data.DataColumn("Expr1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpr1)
            Me.columnstrCompanyEmailPassword = New Global.System.Data.DataColumn("strCompanyEmailPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyEmailPassword)
            Me.columnstrEmployeeEmailPassword = New Global.System.Data.DataColumn("strEmployeeEmailPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmployeeEmailPassword)
            Me.columnblnFinalPayment = New Global.System.Data.DataColumn("blnFinalPayment", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnFinalPayment)
            Me.columnstrPayslipMessage = New Global.System.Data.DataColumn("strPayslipMessage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPayslipMessage)
            Me.columnstrSubcontractorVerificationNumber = New Global.System.Data.DataColumn("strSubcontractorVerificationNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSubcontractorVerificationNumber)
            Me.columndblSubContractorUTR = New Global.System.Data.DataColumn("dblSubContractorUTR", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSubContractorUTR)
            Me.columnblnSubcontractor = New Global.System.Data.DataColumn("blnSubcontractor", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnSubcontractor)
            Me.columnlngPKEmployee = New Global.System.Data.DataColumn("lngPKEmployee", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKEmployee)
            Me.columndblNIER = New Global.System.Data.DataColumn("dblNIER", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIER)
            Me.columnlngPayWM = New Global.System.Data.DataColumn("lngPayWM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPayWM)
            Me.columnSUMOFDBLNIEE = New Global.System.Data.DataColumn("SUMOFDBLNIEE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLNIEE)
            Me.columnSUMOFDBLNIEEREBATE = New Global.System.Data.DataColumn("SUMOFDBLNIEEREBATE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLNIEEREBATE)
            Me.columnblnShowERNI = New Global.System.Data.DataColumn("blnShowERNI", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnShowERNI)
            Me.columndblOSPP = New Global.System.Data.DataColumn("dblOSPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblOSPP)
            Me.columndblASPP = New Global.System.Data.DataColumn("dblASPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblASPP)
            Me.columnblnEmailPayslipToEmp = New Global.System.Data.DataColumn("blnEmailPayslipToEmp", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnEmailPayslipToEmp)
            Me.columnstrAddress1 = New Global.System.Data.DataColumn("strAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress1)
            Me.columnstrAddress2 = New Global.System.Data.DataColumn("strAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress2)
            Me.columnstrAddress3 = New Global.System.Data.DataColumn("strAddress3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress3)
            Me.columnstrAddress4 = New Global.System.Data.DataColumn("strAddress4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress4)
            Me.columnstrEmpPostcode = New Global.System.Data.DataColumn("strEmpPostcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmpPostcode)
            Me.columnstrShortCode = New Global.System.Data.DataColumn("strShortCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrShortCode)
            Me.columndblRemainingAdditions = New Global.System.Data.DataColumn("dblRemainingAdditions", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRemainingAdditions)
            Me.columnstrDescription1 = New Global.System.Data.DataColumn("strDescription1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription1)
            Me.columndblNoHours1 = New Global.System.Data.DataColumn("dblNoHours1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours1)
            Me.columndblRate1 = New Global.System.Data.DataColumn("dblRate1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate1)
            Me.columndblAmount1 = New Global.System.Data.DataColumn("dblAmount1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount1)
            Me.columnstrDescription2 = New Global.System.Data.DataColumn("strDescription2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription2)
            Me.columndblNoHours2 = New Global.System.Data.DataColumn("dblNoHours2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours2)
            Me.columndblAmount15 = New Global.System.Data.DataColumn("dblAmount15", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount15)
            Me.columndblRate15 = New Global.System.Data.DataColumn("dblRate15", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate15)
            Me.columndblNoHours15 = New Global.System.Data.DataColumn("dblNoHours15", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours15)
            Me.columnstrDescription15 = New Global.System.Data.DataColumn("strDescription15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription15)
            Me.columndblAmount14 = New Global.System.Data.DataColumn("dblAmount14", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount14)
            Me.columndblRate14 = New Global.System.Data.DataColumn("dblRate14", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate14)
            Me.columndblNoHours14 = New Global.System.Data.DataColumn("dblNoHours14", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours14)
            Me.columnstrDescription14 = New Global.System.Data.DataColumn("strDescription14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription14)
            Me.columndblAmount13 = New Global.System.Data.DataColumn("dblAmount13", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount13)
            Me.columndblRate13 = New Global.System.Data.DataColumn("dblRate13", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate13)
            Me.columndblNoHours13 = New Global.System.Data.DataColumn("dblNoHours13", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours13)
            Me.columnstrDescription13 = New Global.System.Data.DataColumn("strDescription13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription13)
            Me.columndblAmount12 = New Global.System.Data.DataColumn("dblAmount12", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount12)
            Me.columndblRate12 = New Global.System.Data.DataColumn("dblRate12", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate12)
            Me.columndblNoHours12 = New Global.System.Data.DataColumn("dblNoHours12", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours12)
            Me.columnstrDescription12 = New Global.System.Data.DataColumn("strDescription12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription12)
            Me.columndblAmount11 = New Global.System.Data.DataColumn("dblAmount11", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount11)
            Me.columndblRate11 = New Global.System.Data.DataColumn("dblRate11", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate11)
            Me.columndblNoHours11 = New Global.System.Data.DataColumn("dblNoHours11", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours11)
            Me.columnstrDescription11 = New Global.System.Data.DataColumn("strDescription11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription11)
            Me.columndblAmount10 = New Global.System.Data.DataColumn("dblAmount10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount10)
            Me.columndblRate10 = New Global.System.Data.DataColumn("dblRate10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate10)
            Me.columndblNoHours10 = New Global.System.Data.DataColumn("dblNoHours10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours10)
            Me.columnstrDescription10 = New Global.System.Data.DataColumn("strDescription10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription10)
            Me.columndblAmount9 = New Global.System.Data.DataColumn("dblAmount9", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount9)
            Me.columndblRate9 = New Global.System.Data.DataColumn("dblRate9", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate9)
            Me.columndblNoHours9 = New Global.System.Data.DataColumn("dblNoHours9", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours9)
            Me.columnstrDescription9 = New Global.System.Data.DataColumn("strDescription9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription9)
            Me.columndblAmount8 = New Global.System.Data.DataColumn("dblAmount8", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount8)
            Me.columndblRate8 = New Global.System.Data.DataColumn("dblRate8", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate8)
            Me.columndblNoHours8 = New Global.System.Data.DataColumn("dblNoHours8", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours8)
            Me.columnstrDescription8 = New Global.System.Data.DataColumn("strDescription8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription8)
            Me.columndblAmount7 = New Global.System.Data.DataColumn("dblAmount7", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount7)
            Me.columndblRate7 = New Global.System.Data.DataColumn("dblRate7", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate7)
            Me.columndblNoHours7 = New Global.System.Data.DataColumn("dblNoHours7", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours7)
            Me.columnstrDescription7 = New Global.System.Data.DataColumn("strDescription7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription7)
            Me.columndblAmount6 = New Global.System.Data.DataColumn("dblAmount6", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount6)
            Me.columndblRate6 = New Global.System.Data.DataColumn("dblRate6", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate6)
            Me.columndblNoHours6 = New Global.System.Data.DataColumn("dblNoHours6", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours6)
            Me.columnstrDescription6 = New Global.System.Data.DataColumn("strDescription6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription6)
            Me.columndblAmount5 = New Global.System.Data.DataColumn("dblAmount5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount5)
            Me.columndblRate5 = New Global.System.Data.DataColumn("dblRate5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate5)
            Me.columndblNoHours5 = New Global.System.Data.DataColumn("dblNoHours5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours5)
            Me.columnstrDescription5 = New Global.System.Data.DataColumn("strDescription5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription5)
            Me.columndblAmount4 = New Global.System.Data.DataColumn("dblAmount4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount4)
            Me.columndblRate4 = New Global.System.Data.DataColumn("dblRate4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate4)
            Me.columndblNoHours4 = New Global.System.Data.DataColumn("dblNoHours4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours4)
            Me.columnstrDescription4 = New Global.System.Data.DataColumn("strDescription4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription4)
            Me.columndblAmount3 = New Global.System.Data.DataColumn("dblAmount3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount3)
            Me.columndblRate3 = New Global.System.Data.DataColumn("dblRate3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate3)
            Me.columndblNoHours3 = New Global.System.Data.DataColumn("dblNoHours3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNoHours3)
            Me.columnstrDescription3 = New Global.System.Data.DataColumn("strDescription3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription3)
            Me.columndblAmount2 = New Global.System.Data.DataColumn("dblAmount2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblAmount2)
            Me.columndblRate2 = New Global.System.Data.DataColumn("dblRate2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRate2)
            Me.columndblDedAmount7 = New Global.System.Data.DataColumn("dblDedAmount7", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount7)
            Me.columnblnAdminCharge7 = New Global.System.Data.DataColumn("blnAdminCharge7", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge7)
            Me.columnstrDedDescription7 = New Global.System.Data.DataColumn("strDedDescription7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription7)
            Me.columndblDedAmount6 = New Global.System.Data.DataColumn("dblDedAmount6", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount6)
            Me.columnblnAdminCharge6 = New Global.System.Data.DataColumn("blnAdminCharge6", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge6)
            Me.columnstrDedDescription6 = New Global.System.Data.DataColumn("strDedDescription6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription6)
            Me.columndblDedAmount5 = New Global.System.Data.DataColumn("dblDedAmount5", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount5)
            Me.columnblnAdminCharge5 = New Global.System.Data.DataColumn("blnAdminCharge5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge5)
            Me.columnstrDedDescription5 = New Global.System.Data.DataColumn("strDedDescription5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription5)
            Me.columndblDedAmount4 = New Global.System.Data.DataColumn("dblDedAmount4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount4)
            Me.columnblnAdminCharge4 = New Global.System.Data.DataColumn("blnAdminCharge4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge4)
            Me.columnstrDedDescription4 = New Global.System.Data.DataColumn("strDedDescription4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription4)
            Me.columndblDedAmount3 = New Global.System.Data.DataColumn("dblDedAmount3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount3)
            Me.columnblnAdminCharge3 = New Global.System.Data.DataColumn("blnAdminCharge3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge3)
            Me.columnstrDedDescription3 = New Global.System.Data.DataColumn("strDedDescription3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription3)
            Me.columndblDedAmount2 = New Global.System.Data.DataColumn("dblDedAmount2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount2)
            Me.columnblnAdminCharge2 = New Global.System.Data.DataColumn("blnAdminCharge2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge2)
            Me.columnstrDedDescription2 = New Global.System.Data.DataColumn("strDedDescription2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription2)
            Me.columndblDedAmount1 = New Global.System.Data.DataColumn("dblDedAmount1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblDedAmount1)
            Me.columnblnAdminCharge1 = New Global.System.Data.DataColumn("blnAdminCharge1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnAdminCharge1)
            Me.columnstrDedDescription1 = New Global.System.Data.DataColumn("strDedDescription1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDedDescription1)
            Me.columndblRemainingDeductions = New Global.System.Data.DataColumn("dblRemainingDeductions", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblRemainingDeductions)
            Me.columndblMPER2 = New Global.System.Data.DataColumn("dblMPER2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblMPER2)
            Me.columndblMPEE2 = New Global.System.Data.DataColumn("dblMPEE2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblMPEE2)
            Me.columnstrPensionFundName2 = New Global.System.Data.DataColumn("strPensionFundName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPensionFundName2)
            Me.columndblMPER1 = New Global.System.Data.DataColumn("dblMPER1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblMPER1)
            Me.columndblMPEE1 = New Global.System.Data.DataColumn("dblMPEE1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblMPEE1)
            Me.columnstrPensionFundName1 = New Global.System.Data.DataColumn("strPensionFundName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPensionFundName1)
            Me.columnstrTitle = New Global.System.Data.DataColumn("strTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTitle)
            Me.columnimgLogo = New Global.System.Data.DataColumn("imgLogo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimgLogo)
            Me.columnlngPKPay.AutoIncrement = true
            Me.columnlngPKPay.AllowDBNull = false
            Me.columnlngPKPay.ReadOnly = true
            Me.columnstrCompanyName.MaxLength = 50
            Me.columnstrStaffNo.MaxLength = 20
            Me.columnstrSurname.MaxLength = 50
            Me.columnstrForenames.MaxLength = 50
            Me.columnstrNINumber.MaxLength = 9
            Me.columnstrTaxCode.MaxLength = 8
            Me.columnblnCumulativeTaxBasis.AllowDBNull = false
            Me.columnexpdblBFNIEE.ReadOnly = true
            Me.columnstrPayFrequency.MaxLength = 12
            Me.columnstrNICode.MaxLength = 35
            Me.columnstrPaymentMethod.MaxLength = 10
            Me.columnstrPayrollStatus.MaxLength = 20
            Me.columnblnForenamesOnPayslip.AllowDBNull = false
            Me.columnexpSumOfdblNIEarnings.ReadOnly = true
            Me.columnstrDivisionName.MaxLength = 40
            Me.columnstrLocationName.MaxLength = 40
            Me.columnstrDepartmentName.MaxLength = 40
            Me.columnlngPKCompany.AutoIncrement = true
            Me.columnlngPKCompany.AllowDBNull = false
            Me.columnlngPKCompany.ReadOnly = true
            Me.columnstrEmpStaffNo.ReadOnly = true
            Me.columnstrEmpStaffNo.MaxLength = 50
            Me.columnstrEmpName.ReadOnly = true
            Me.columnstrEmpName.MaxLength = 131
            Me.columnstrSalutation.MaxLength = 60
            Me.columndblHolidayTaken.ReadOnly = true
            Me.columnblnHolidayHours.AllowDBNull = false
            Me.columnblnSinglePayslipPerPage.AllowDBNull = false
            Me.columnSUMOFDBLBFNIEARNINGS.ReadOnly = true
            Me.columnblnEmployeePayAdvice.AllowDBNull = false
            Me.columnstrCompanyEmailAddress.MaxLength = 50
            Me.columnstrEmployeeEmailAddress.MaxLength = 255
            Me.columnstrClientNumber.MaxLength = 12
            Me.columnstrPostcode.MaxLength = 9
            Me.columnExpr1.MaxLength = 12
            Me.columnstrCompanyEmailPassword.MaxLength = 8
            Me.columnstrEmployeeEmailPassword.MaxLength = 8
            Me.columnblnFinalPayment.AllowDBNull = false
            Me.columnstrPayslipMessage.MaxLength = 50
            Me.columnstrSubcontractorVerificationNumber.MaxLength = 13
            Me.columnblnSubcontractor.AllowDBNull = false
            Me.columnlngPKEmployee.AutoIncrement = true
            Me.columnlngPKEmployee.AllowDBNull = false
            Me.columnlngPKEmployee.ReadOnly = true
            Me.columnblnShowERNI.AllowDBNull = false
            Me.columnblnEmailPayslipToEmp.AllowDBNull = false
            Me.columnstrAddress1.MaxLength = 50
            Me.columnstrAddress2.MaxLength = 50
            Me.columnstrAddress3.MaxLength = 50
            Me.columnstrAddress4.MaxLength = 50
            Me.columnstrEmpPostcode.MaxLength = 9
            Me.columnstrShortCode.MaxLength = 10
            Me.columnstrDescription1.MaxLength = 50
            Me.columnstrDescription2.MaxLength = 50
            Me.columnstrDescription15.MaxLength = 50
            Me.columnstrDescription14.MaxLength = 50
            Me.columnstrDescription13.MaxLength = 50
            Me.columnstrDescription12.MaxLength = 50
            Me.columnstrDescription11.MaxLength = 50
            Me.columnstrDescription10.MaxLength = 50
            Me.columnstrDescription9.MaxLength = 50
            Me.columnstrDescription8.MaxLength = 50
            Me.columnstrDescription7.MaxLength = 50
            Me.columnstrDescription6.MaxLength = 50
            Me.columnstrDescription5.MaxLength = 50
            Me.columnstrDescription4.MaxLength = 50
            Me.columnstrDescription3.MaxLength = 50
            Me.columnstrDedDescription7.MaxLength = 50
            Me.columnstrDedDescription6.MaxLength = 50
            Me.columnstrDedDescription5.MaxLength = 50
            Me.columnstrDedDescription4.MaxLength = 50
            Me.columnstrDedDescription3.MaxLength = 50
            Me.columnstrDedDescription2.MaxLength = 50
            Me.columnstrDedDescription1.MaxLength = 50
            Me.columnstrPensionFundName2.MaxLength = 40
            Me.columnstrPensionFundName1.MaxLength = 40
            Me.columnstrTitle.MaxLength = 50
            Me.columnimgLogo.ReadOnly = true
        End Sub
        
    End Class
    
End Class
