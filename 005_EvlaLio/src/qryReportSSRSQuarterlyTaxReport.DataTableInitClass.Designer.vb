Partial Public Class qryReportSSRSQuarterlyTaxReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSQuarterlyTaxReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportSSRSQuarterlyTaxReportRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnstrAccountOfficeRef = New Global.System.Data.DataColumn("strAccountOfficeRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAccountOfficeRef)
            Me.columnlngPKPay = New Global.System.Data.DataColumn("lngPKPay", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKPay)
            Me.columnstrCompanyName = New Global.System.Data.DataColumn("strCompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyName)
            Me.columnstrTaxDistrict = New Global.System.Data.DataColumn("strTaxDistrict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxDistrict)
            Me.columnstrTaxRef = New Global.System.Data.DataColumn("strTaxRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxRef)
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
            Me.columnSumOfdblBFHolidayPayCreditsTaken = New Global.System.Data.DataColumn("SumOfdblBFHolidayPayCreditsTaken", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblBFHolidayPayCreditsTaken)
            Me.columnSumOfdblHolidayPayCreditsAccruedThisPeriod = New Global.System.Data.DataColumn("SumOfdblHolidayPayCreditsAccruedThisPeriod", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblHolidayPayCreditsAccruedThisPeriod)
            Me.columndblHolAllowance = New Global.System.Data.DataColumn("dblHolAllowance", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblHolAllowance)
            Me.columnSumOfdblBFHolidayPayCreditsAccrued = New Global.System.Data.DataColumn("SumOfdblBFHolidayPayCreditsAccrued", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblBFHolidayPayCreditsAccrued)
            Me.columndblCFHolsTaken = New Global.System.Data.DataColumn("dblCFHolsTaken", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblCFHolsTaken)
            Me.columnSumOfdblHolidayTaken = New Global.System.Data.DataColumn("SumOfdblHolidayTaken", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblHolidayTaken)
            Me.columnSumOfdblHolidayPayCreditsTaken = New Global.System.Data.DataColumn("SumOfdblHolidayPayCreditsTaken", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblHolidayPayCreditsTaken)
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
            Me.columnSumOfdblHolidayCreditsAdjustment = New Global.System.Data.DataColumn("SumOfdblHolidayCreditsAdjustment", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblHolidayCreditsAdjustment)
            Me.columnSumOfdblBFHolCreditsAdjustment = New Global.System.Data.DataColumn("SumOfdblBFHolCreditsAdjustment", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumOfdblBFHolCreditsAdjustment)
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
            Me.columnSUMOFDBLBFNIER = New Global.System.Data.DataColumn("SUMOFDBLBFNIER", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLBFNIER)
            Me.columnSUMOFDBLNIERREFUND = New Global.System.Data.DataColumn("SUMOFDBLNIERREFUND", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLNIERREFUND)
            Me.columnSUMOFDBLBFNIERREBATE = New Global.System.Data.DataColumn("SUMOFDBLBFNIERREBATE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLBFNIERREBATE)
            Me.columnSUMOFDBLNIERREBATE = New Global.System.Data.DataColumn("SUMOFDBLNIERREBATE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLNIERREBATE)
            Me.columnSUMOFDBLBFNIERREFUND = New Global.System.Data.DataColumn("SUMOFDBLBFNIERREFUND", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLBFNIERREFUND)
            Me.columnSUMOFDBLNIER = New Global.System.Data.DataColumn("SUMOFDBLNIER", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUMOFDBLNIER)
            Me.columnlngMonthNumber = New Global.System.Data.DataColumn("lngMonthNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngMonthNumber)
            Me.columndblSSPRecovery = New Global.System.Data.DataColumn("dblSSPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSSPRecovery)
            Me.columndblSMPRecovery = New Global.System.Data.DataColumn("dblSMPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSMPRecovery)
            Me.columndblSMPNIComp = New Global.System.Data.DataColumn("dblSMPNIComp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSMPNIComp)
            Me.columndblSPPRecovery = New Global.System.Data.DataColumn("dblSPPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSPPRecovery)
            Me.columndblSPPNIComp = New Global.System.Data.DataColumn("dblSPPNIComp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSPPNIComp)
            Me.columndblSAPRecovery = New Global.System.Data.DataColumn("dblSAPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSAPRecovery)
            Me.columndblSAPNIComp = New Global.System.Data.DataColumn("dblSAPNIComp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSAPNIComp)
            Me.columndblCalculatedIRReturns = New Global.System.Data.DataColumn("dblCalculatedIRReturns", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblCalculatedIRReturns)
            Me.columndblASPPCompensation = New Global.System.Data.DataColumn("dblASPPCompensation", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblASPPCompensation)
            Me.columndblASPPRecovery = New Global.System.Data.DataColumn("dblASPPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblASPPRecovery)
            Me.columndblOSPPCompensation = New Global.System.Data.DataColumn("dblOSPPCompensation", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblOSPPCompensation)
            Me.columndblOSPPRecovery = New Global.System.Data.DataColumn("dblOSPPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblOSPPRecovery)
            Me.columndblIRPayments = New Global.System.Data.DataColumn("dblIRPayments", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblIRPayments)
            Me.columnlngFKCompany = New Global.System.Data.DataColumn("lngFKCompany", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKCompany)
            Me.columnExpr2 = New Global.System.Data.DataColumn("Expr2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpr2)
            Me.columnlngEoyTotalsMonth = New Global.System.Data.DataColumn("lngEoyTotalsMonth", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngEoyTotalsMonth)
            Me.columnstrSignature = New Global.System.Data.DataColumn("strSignature", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSignature)
            Me.columnblnPayDirect = New Global.System.Data.DataColumn("blnPayDirect", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnPayDirect)
            Me.columnstrQuartRptModified = New Global.System.Data.DataColumn("strQuartRptModified", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrQuartRptModified)
            Me.columnstrQuarterlyRptText = New Global.System.Data.DataColumn("strQuarterlyRptText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrQuarterlyRptText)
            Me.columnstrWorkTimes = New Global.System.Data.DataColumn("strWorkTimes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrWorkTimes)
            Me.columnstrWebsite = New Global.System.Data.DataColumn("strWebsite", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrWebsite)
            Me.columnstrContactSurname = New Global.System.Data.DataColumn("strContactSurname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrContactSurname)
            Me.columnstrForename = New Global.System.Data.DataColumn("strForename", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrForename)
            Me.columnlngFKLUTitle = New Global.System.Data.DataColumn("lngFKLUTitle", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKLUTitle)
            Me.columnstrTitle = New Global.System.Data.DataColumn("strTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTitle)
            Me.columnstrAddress1 = New Global.System.Data.DataColumn("strAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress1)
            Me.columnstrAddress2 = New Global.System.Data.DataColumn("strAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress2)
            Me.columnstrAddress3 = New Global.System.Data.DataColumn("strAddress3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress3)
            Me.columnstrAddress4 = New Global.System.Data.DataColumn("strAddress4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress4)
            Me.columnimgLogo = New Global.System.Data.DataColumn("imgLogo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimgLogo)
            Me.columndblTotalDue = New Global.System.Data.DataColumn("dblTotalDue", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTotalDue)
            Me.columnstrEmail = New Global.System.Data.DataColumn("strEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmail)
            Me.columndblEOYTotalSSPRecovery = New Global.System.Data.DataColumn("dblEOYTotalSSPRecovery", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblEOYTotalSSPRecovery)
            Me.columnstrFooter = New Global.System.Data.DataColumn("strFooter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrFooter)
            Me.columnstrLogoLocation = New Global.System.Data.DataColumn("strLogoLocation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrLogoLocation)
            Me.columnstrTelephoneNumber = New Global.System.Data.DataColumn("strTelephoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTelephoneNumber)
            Me.columnstrContactAddress1 = New Global.System.Data.DataColumn("strContactAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrContactAddress1)
            Me.columnstrContactAddress2 = New Global.System.Data.DataColumn("strContactAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrContactAddress2)
            Me.columnstrContactAddress3 = New Global.System.Data.DataColumn("strContactAddress3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrContactAddress3)
            Me.columnstrContactAddress4 = New Global.System.Data.DataColumn("strContactAddress4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrContactAddress4)
            Me.columnstrContactPostcode = New Global.System.Data.DataColumn("strContactPostcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrContactPostcode)
            Me.columnstrCompanyContactSurname = New Global.System.Data.DataColumn("strCompanyContactSurname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyContactSurname)
            Me.columnstrCompanyTitle = New Global.System.Data.DataColumn("strCompanyTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyTitle)
            Me.columnstrAccountOfficeRef.MaxLength = 13
            Me.columnlngPKPay.AutoIncrement = true
            Me.columnlngPKPay.ReadOnly = true
            Me.columnstrCompanyName.MaxLength = 50
            Me.columnstrTaxDistrict.MaxLength = 12
            Me.columnstrTaxRef.MaxLength = 15
            Me.columnstrStaffNo.MaxLength = 20
            Me.columnstrSurname.MaxLength = 50
            Me.columnstrForenames.MaxLength = 50
            Me.columnstrNINumber.MaxLength = 9
            Me.columnstrTaxCode.MaxLength = 8
            Me.columnexpdblBFNIEE.ReadOnly = true
            Me.columnstrPayFrequency.MaxLength = 12
            Me.columnstrNICode.MaxLength = 35
            Me.columnstrPaymentMethod.MaxLength = 10
            Me.columnstrPayrollStatus.MaxLength = 20
            Me.columnexpSumOfdblNIEarnings.ReadOnly = true
            Me.columnstrDivisionName.MaxLength = 40
            Me.columnstrLocationName.MaxLength = 40
            Me.columnstrDepartmentName.MaxLength = 40
            Me.columnlngPKCompany.AutoIncrement = true
            Me.columnlngPKCompany.ReadOnly = true
            Me.columnstrEmpStaffNo.ReadOnly = true
            Me.columnstrEmpStaffNo.MaxLength = 50
            Me.columnstrEmpName.ReadOnly = true
            Me.columnstrEmpName.MaxLength = 131
            Me.columnstrSalutation.MaxLength = 60
            Me.columndblHolidayTaken.ReadOnly = true
            Me.columnSumOfdblBFHolidayPayCreditsTaken.ReadOnly = true
            Me.columnSumOfdblHolidayPayCreditsAccruedThisPeriod.ReadOnly = true
            Me.columnSumOfdblBFHolidayPayCreditsAccrued.ReadOnly = true
            Me.columnSumOfdblHolidayTaken.ReadOnly = true
            Me.columnSumOfdblHolidayPayCreditsTaken.ReadOnly = true
            Me.columnSUMOFDBLBFNIEARNINGS.ReadOnly = true
            Me.columnSumOfdblHolidayCreditsAdjustment.ReadOnly = true
            Me.columnSumOfdblBFHolCreditsAdjustment.ReadOnly = true
            Me.columnstrCompanyEmailAddress.MaxLength = 50
            Me.columnstrEmployeeEmailAddress.MaxLength = 255
            Me.columnstrClientNumber.MaxLength = 12
            Me.columnstrPostcode.MaxLength = 9
            Me.columnExpr1.MaxLength = 12
            Me.columnstrCompanyEmailPassword.MaxLength = 8
            Me.columnstrEmployeeEmailPassword.MaxLength = 8
            Me.columnstrPayslipMessage.MaxLength = 50
            Me.columnstrSubcontractorVerificationNumber.MaxLength = 13
            Me.columnlngPKEmployee.AutoIncrement = true
            Me.columnlngPKEmployee.ReadOnly = true
            Me.columnExpr2.AllowDBNull = false
            Me.columnlngEoyTotalsMonth.ReadOnly = true
            Me.columnstrSignature.MaxLength = 1073741823
            Me.columnstrQuartRptModified.MaxLength = 1073741823
            Me.columnstrQuarterlyRptText.MaxLength = 1073741823
            Me.columnstrWorkTimes.MaxLength = 50
            Me.columnstrWebsite.MaxLength = 250
            Me.columnstrContactSurname.MaxLength = 50
            Me.columnstrForename.MaxLength = 50
            Me.columnstrTitle.MaxLength = 50
            Me.columnstrAddress1.MaxLength = 50
            Me.columnstrAddress2.MaxLength = 50
            Me.columnstrAddress3.MaxLength = 50
            Me.columnstrAddress4.MaxLength = 50
            Me.columnstrEmail.MaxLength = 50
            Me.columnstrFooter.MaxLength = 250
            Me.columnstrLogoLocation.MaxLength = 255
            Me.columnstrTelephoneNumber.MaxLength = 20
            Me.columnstrContactAddress1.MaxLength = 50
            Me.columnstrContactAddress2.MaxLength = 50
            Me.columnstrContactAddress3.MaxLength = 50
            Me.columnstrContactAddress4.MaxLength = 50
            Me.columnstrContactPostcode.MaxLength = 9
            Me.columnstrCompanyContactSurname.MaxLength = 50
            Me.columnstrCompanyTitle.MaxLength = 50
            Me.ExtendedProperties.Add("Generator_TablePropName", "_qryReportSSRSQuarterlyTaxReport")
            Me.ExtendedProperties.Add("Generator_UserTableName", "qryReportSSRSQuarterlyTaxReport")
        End Sub
        
    End Class
    
End Class
