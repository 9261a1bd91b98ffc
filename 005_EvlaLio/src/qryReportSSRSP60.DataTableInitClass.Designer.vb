Partial Public Class qryReportSSRSP60
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSP60DataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportSSRSP60Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnstrCompanyName = New Global.System.Data.DataColumn("strCompanyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyName)
            Me.columnstrTaxYear = New Global.System.Data.DataColumn("strTaxYear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxYear)
            Me.columnSTRCOMPANYADDRESS1 = New Global.System.Data.DataColumn("STRCOMPANYADDRESS1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRCOMPANYADDRESS1)
            Me.columnSTRCOMPANYADDRESS2 = New Global.System.Data.DataColumn("STRCOMPANYADDRESS2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRCOMPANYADDRESS2)
            Me.columnSTRCOMPANYADDRESS3 = New Global.System.Data.DataColumn("STRCOMPANYADDRESS3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRCOMPANYADDRESS3)
            Me.columnSTRCOMPANYADDRESS4 = New Global.System.Data.DataColumn("STRCOMPANYADDRESS4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRCOMPANYADDRESS4)
            Me.columnSTRCOMPANYPOSTCODE = New Global.System.Data.DataColumn("STRCOMPANYPOSTCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRCOMPANYPOSTCODE)
            Me.columnstrTaxDistrict = New Global.System.Data.DataColumn("strTaxDistrict", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxDistrict)
            Me.columnstrTaxRef = New Global.System.Data.DataColumn("strTaxRef", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxRef)
            Me.columnstrDescription = New Global.System.Data.DataColumn("strDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDescription)
            Me.columnstrNINumber = New Global.System.Data.DataColumn("strNINumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNINumber)
            Me.columndtmDOB = New Global.System.Data.DataColumn("dtmDOB", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtmDOB)
            Me.columnlngGender = New Global.System.Data.DataColumn("lngGender", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngGender)
            Me.columnstrSurname = New Global.System.Data.DataColumn("strSurname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSurname)
            Me.columnstrForenames = New Global.System.Data.DataColumn("strForenames", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrForenames)
            Me.columnstrStaffNo = New Global.System.Data.DataColumn("strStaffNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrStaffNo)
            Me.columnstrAddress1 = New Global.System.Data.DataColumn("strAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress1)
            Me.columnstrAddress2 = New Global.System.Data.DataColumn("strAddress2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress2)
            Me.columnstrAddress3 = New Global.System.Data.DataColumn("strAddress3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress3)
            Me.columnstrAddress4 = New Global.System.Data.DataColumn("strAddress4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrAddress4)
            Me.columnstrPostcode = New Global.System.Data.DataColumn("strPostcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPostcode)
            Me.columnstrNICode = New Global.System.Data.DataColumn("strNICode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNICode)
            Me.columndblNIEE = New Global.System.Data.DataColumn("dblNIEE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIEE)
            Me.columndblNIER = New Global.System.Data.DataColumn("dblNIER", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIER)
            Me.columndblSSP = New Global.System.Data.DataColumn("dblSSP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSSP)
            Me.columndblSMP = New Global.System.Data.DataColumn("dblSMP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSMP)
            Me.columndblP45GP = New Global.System.Data.DataColumn("dblP45GP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblP45GP)
            Me.columndblP45Tax = New Global.System.Data.DataColumn("dblP45Tax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblP45Tax)
            Me.columndblTax = New Global.System.Data.DataColumn("dblTax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTax)
            Me.columndblSLoanDedn = New Global.System.Data.DataColumn("dblSLoanDedn", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSLoanDedn)
            Me.columnstrCurTaxCode = New Global.System.Data.DataColumn("strCurTaxCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCurTaxCode)
            Me.columnlngTaxWM = New Global.System.Data.DataColumn("lngTaxWM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngTaxWM)
            Me.columndtmJoinDate = New Global.System.Data.DataColumn("dtmJoinDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtmJoinDate)
            Me.columndtmLeaveDate = New Global.System.Data.DataColumn("dtmLeaveDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtmLeaveDate)
            Me.columndblNIEeRebate = New Global.System.Data.DataColumn("dblNIEeRebate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIEeRebate)
            Me.columndblNIErRebate = New Global.System.Data.DataColumn("dblNIErRebate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblNIErRebate)
            Me.columnlngPKPay = New Global.System.Data.DataColumn("lngPKPay", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKPay)
            Me.columnlngFKLUNICode = New Global.System.Data.DataColumn("lngFKLUNICode", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKLUNICode)
            Me.columnlngPKCompany = New Global.System.Data.DataColumn("lngPKCompany", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKCompany)
            Me.columnlngPKLUTaxYear = New Global.System.Data.DataColumn("lngPKLUTaxYear", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKLUTaxYear)
            Me.columnlngPKEmployee = New Global.System.Data.DataColumn("lngPKEmployee", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPKEmployee)
            Me.columndblGrossPay = New Global.System.Data.DataColumn("dblGrossPay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblGrossPay)
            Me.columndblTaxCredits = New Global.System.Data.DataColumn("dblTaxCredits", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTaxCredits)
            Me.columndblTaxGrs = New Global.System.Data.DataColumn("dblTaxGrs", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblTaxGrs)
            Me.columnstrPayFrequency = New Global.System.Data.DataColumn("strPayFrequency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPayFrequency)
            Me.columnblnCumulativeTaxBasis = New Global.System.Data.DataColumn("blnCumulativeTaxBasis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnCumulativeTaxBasis)
            Me.columnstrPayrollStatus = New Global.System.Data.DataColumn("strPayrollStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrPayrollStatus)
            Me.columnlngPayStatus = New Global.System.Data.DataColumn("lngPayStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngPayStatus)
            Me.columndblSPP = New Global.System.Data.DataColumn("dblSPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSPP)
            Me.columndblSAP = New Global.System.Data.DataColumn("dblSAP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSAP)
            Me.columnSTREMPNAME = New Global.System.Data.DataColumn("STREMPNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTREMPNAME)
            Me.columnSTREMPSTAFFNO = New Global.System.Data.DataColumn("STREMPSTAFFNO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTREMPSTAFFNO)
            Me.columnlngFKDivision = New Global.System.Data.DataColumn("lngFKDivision", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKDivision)
            Me.columnlngFKDepartment = New Global.System.Data.DataColumn("lngFKDepartment", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKDepartment)
            Me.columnlngFKLocation = New Global.System.Data.DataColumn("lngFKLocation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKLocation)
            Me.columnDBLBFGP = New Global.System.Data.DataColumn("DBLBFGP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFGP)
            Me.columnDBLBFTAX = New Global.System.Data.DataColumn("DBLBFTAX", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFTAX)
            Me.columnDBLBFSSP = New Global.System.Data.DataColumn("DBLBFSSP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFSSP)
            Me.columnDBLBFSMP = New Global.System.Data.DataColumn("DBLBFSMP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFSMP)
            Me.columnDBLBFWFTC = New Global.System.Data.DataColumn("DBLBFWFTC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFWFTC)
            Me.columnDBLBFSLOAN = New Global.System.Data.DataColumn("DBLBFSLOAN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFSLOAN)
            Me.columnDBLBFSAP = New Global.System.Data.DataColumn("DBLBFSAP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFSAP)
            Me.columnDBLBFSPP = New Global.System.Data.DataColumn("DBLBFSPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFSPP)
            Me.columnstrShortCode = New Global.System.Data.DataColumn("strShortCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrShortCode)
            Me.columnstrDepartmentName = New Global.System.Data.DataColumn("strDepartmentName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDepartmentName)
            Me.columnstrDivisionName = New Global.System.Data.DataColumn("strDivisionName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrDivisionName)
            Me.columnstrLocationName = New Global.System.Data.DataColumn("strLocationName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrLocationName)
            Me.columnlngLastPayStatus = New Global.System.Data.DataColumn("lngLastPayStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngLastPayStatus)
            Me.columnstrTitle = New Global.System.Data.DataColumn("strTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTitle)
            Me.columnblnP38Sdeclaration = New Global.System.Data.DataColumn("blnP38Sdeclaration", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnP38Sdeclaration)
            Me.columnstrTaxCode = New Global.System.Data.DataColumn("strTaxCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrTaxCode)
            Me.columnstrClientNumber = New Global.System.Data.DataColumn("strClientNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrClientNumber)
            Me.columnlngFKUser = New Global.System.Data.DataColumn("lngFKUser", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngFKUser)
            Me.columnblnQPayMode = New Global.System.Data.DataColumn("blnQPayMode", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnQPayMode)
            Me.columnstrNICode1 = New Global.System.Data.DataColumn("strNICode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNICode1)
            Me.columndblSumOfdblUP2LELEarn1 = New Global.System.Data.DataColumn("dblSumOfdblUP2LELEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUP2LELEarn1)
            Me.columnlngECONSCONSelection4 = New Global.System.Data.DataColumn("lngECONSCONSelection4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngECONSCONSelection4)
            Me.columnstrSCONCOMPSuffix4 = New Global.System.Data.DataColumn("strSCONCOMPSuffix4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMPSuffix4)
            Me.columnstrSCONCOMP4 = New Global.System.Data.DataColumn("strSCONCOMP4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMP4)
            Me.columndblSumOfdblNIErRefund4 = New Global.System.Data.DataColumn("dblSumOfdblNIErRefund4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRefund4)
            Me.columndblSumOfdblNIEeRefund4 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRefund4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRefund4)
            Me.columndblSumOfdblNIErRebate4 = New Global.System.Data.DataColumn("dblSumOfdblNIErRebate4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRebate4)
            Me.columndblSumOfdblNIEeRebate4 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRebate4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRebate4)
            Me.columndblSumOfdblNIER4 = New Global.System.Data.DataColumn("dblSumOfdblNIER4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIER4)
            Me.columndblSumOfdblNIEE4 = New Global.System.Data.DataColumn("dblSumOfdblNIEE4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEE4)
            Me.columndblSumOfdblUAP2UELEarn4 = New Global.System.Data.DataColumn("dblSumOfdblUAP2UELEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUAP2UELEarn4)
            Me.columndblSumOfdblET2UAPEarn4 = New Global.System.Data.DataColumn("dblSumOfdblET2UAPEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblET2UAPEarn4)
            Me.columndblSumOfdblLEL2ETEarn4 = New Global.System.Data.DataColumn("dblSumOfdblLEL2ETEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblLEL2ETEarn4)
            Me.columndblSumOfdblUP2LELEarn4 = New Global.System.Data.DataColumn("dblSumOfdblUP2LELEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUP2LELEarn4)
            Me.columnstrNICode4 = New Global.System.Data.DataColumn("strNICode4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNICode4)
            Me.columnlngECONSCONSelection3 = New Global.System.Data.DataColumn("lngECONSCONSelection3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngECONSCONSelection3)
            Me.columnstrSCONCOMPSuffix3 = New Global.System.Data.DataColumn("strSCONCOMPSuffix3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMPSuffix3)
            Me.columnstrSCONCOMP3 = New Global.System.Data.DataColumn("strSCONCOMP3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMP3)
            Me.columndblSumOfdblNIErRefund3 = New Global.System.Data.DataColumn("dblSumOfdblNIErRefund3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRefund3)
            Me.columndblSumOfdblNIEeRefund3 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRefund3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRefund3)
            Me.columndblSumOfdblNIErRebate3 = New Global.System.Data.DataColumn("dblSumOfdblNIErRebate3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRebate3)
            Me.columndblSumOfdblNIEeRebate3 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRebate3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRebate3)
            Me.columndblSumOfdblNIER3 = New Global.System.Data.DataColumn("dblSumOfdblNIER3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIER3)
            Me.columndblSumOfdblNIEE3 = New Global.System.Data.DataColumn("dblSumOfdblNIEE3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEE3)
            Me.columndblSumOfdblUAP2UELEarn3 = New Global.System.Data.DataColumn("dblSumOfdblUAP2UELEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUAP2UELEarn3)
            Me.columndblSumOfdblET2UAPEarn3 = New Global.System.Data.DataColumn("dblSumOfdblET2UAPEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblET2UAPEarn3)
            Me.columndblSumOfdblLEL2ETEarn3 = New Global.System.Data.DataColumn("dblSumOfdblLEL2ETEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblLEL2ETEarn3)
            Me.columndblSumOfdblUP2LELEarn3 = New Global.System.Data.DataColumn("dblSumOfdblUP2LELEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUP2LELEarn3)
            Me.columnstrNICode3 = New Global.System.Data.DataColumn("strNICode3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNICode3)
            Me.columnlngECONSCONSelection2 = New Global.System.Data.DataColumn("lngECONSCONSelection2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngECONSCONSelection2)
            Me.columnstrSCONCOMPSuffix2 = New Global.System.Data.DataColumn("strSCONCOMPSuffix2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMPSuffix2)
            Me.columnstrSCONCOMP2 = New Global.System.Data.DataColumn("strSCONCOMP2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMP2)
            Me.columndblSumOfdblNIErRefund2 = New Global.System.Data.DataColumn("dblSumOfdblNIErRefund2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRefund2)
            Me.columndblSumOfdblNIEeRefund2 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRefund2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRefund2)
            Me.columndblSumOfdblNIErRebate2 = New Global.System.Data.DataColumn("dblSumOfdblNIErRebate2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRebate2)
            Me.columndblSumOfdblNIEeRebate2 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRebate2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRebate2)
            Me.columndblSumOfdblNIER2 = New Global.System.Data.DataColumn("dblSumOfdblNIER2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIER2)
            Me.columndblSumOfdblNIEE2 = New Global.System.Data.DataColumn("dblSumOfdblNIEE2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEE2)
            Me.columndblSumOfdblUAP2UELEarn2 = New Global.System.Data.DataColumn("dblSumOfdblUAP2UELEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUAP2UELEarn2)
            Me.columndblSumOfdblET2UAPEarn2 = New Global.System.Data.DataColumn("dblSumOfdblET2UAPEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblET2UAPEarn2)
            Me.columndblSumOfdblLEL2ETEarn2 = New Global.System.Data.DataColumn("dblSumOfdblLEL2ETEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblLEL2ETEarn2)
            Me.columndblSumOfdblUP2LELEarn2 = New Global.System.Data.DataColumn("dblSumOfdblUP2LELEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUP2LELEarn2)
            Me.columnstrNICode2 = New Global.System.Data.DataColumn("strNICode2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrNICode2)
            Me.columnlngECONSCONSelection1 = New Global.System.Data.DataColumn("lngECONSCONSelection1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlngECONSCONSelection1)
            Me.columnstrSCONCOMPSuffix1 = New Global.System.Data.DataColumn("strSCONCOMPSuffix1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMPSuffix1)
            Me.columnstrSCONCOMP1 = New Global.System.Data.DataColumn("strSCONCOMP1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrSCONCOMP1)
            Me.columndblSumOfdblNIErRefund1 = New Global.System.Data.DataColumn("dblSumOfdblNIErRefund1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRefund1)
            Me.columndblSumOfdblNIEeRefund1 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRefund1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRefund1)
            Me.columndblSumOfdblNIErRebate1 = New Global.System.Data.DataColumn("dblSumOfdblNIErRebate1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIErRebate1)
            Me.columndblSumOfdblNIEeRebate1 = New Global.System.Data.DataColumn("dblSumOfdblNIEeRebate1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEeRebate1)
            Me.columndblSumOfdblNIER1 = New Global.System.Data.DataColumn("dblSumOfdblNIER1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIER1)
            Me.columndblSumOfdblNIEE1 = New Global.System.Data.DataColumn("dblSumOfdblNIEE1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblNIEE1)
            Me.columndblSumOfdblUAP2UELEarn1 = New Global.System.Data.DataColumn("dblSumOfdblUAP2UELEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblUAP2UELEarn1)
            Me.columndblSumOfdblET2UAPEarn1 = New Global.System.Data.DataColumn("dblSumOfdblET2UAPEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblET2UAPEarn1)
            Me.columndblSumOfdblLEL2ETEarn1 = New Global.System.Data.DataColumn("dblSumOfdblLEL2ETEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSumOfdblLEL2ETEarn1)
            Me.columnstrCompEmail = New Global.System.Data.DataColumn("strCompEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompEmail)
            Me.columnstrCompanyEmailPassword = New Global.System.Data.DataColumn("strCompanyEmailPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrCompanyEmailPassword)
            Me.columnstrEmpEmail = New Global.System.Data.DataColumn("strEmpEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmpEmail)
            Me.columnstrEmployeeEmailPassword = New Global.System.Data.DataColumn("strEmployeeEmailPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrEmployeeEmailPassword)
            Me.columnDBLBFOSPP = New Global.System.Data.DataColumn("DBLBFOSPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFOSPP)
            Me.columnDBLBFASPP = New Global.System.Data.DataColumn("DBLBFASPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDBLBFASPP)
            Me.columndblOSPP = New Global.System.Data.DataColumn("dblOSPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblOSPP)
            Me.columndblPriTtoUAPEarn4 = New Global.System.Data.DataColumn("dblPriTtoUAPEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoUAPEarn4)
            Me.columndblSecTtoPriTEarn4 = New Global.System.Data.DataColumn("dblSecTtoPriTEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoPriTEarn4)
            Me.columndblLELtoSecTearn4 = New Global.System.Data.DataColumn("dblLELtoSecTearn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoSecTearn4)
            Me.columndblPriTtoUAPEarn3 = New Global.System.Data.DataColumn("dblPriTtoUAPEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoUAPEarn3)
            Me.columndblSecTtoPriTEarn3 = New Global.System.Data.DataColumn("dblSecTtoPriTEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoPriTEarn3)
            Me.columndblLELtoSecTearn3 = New Global.System.Data.DataColumn("dblLELtoSecTearn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoSecTearn3)
            Me.columndblPriTtoUAPEarn2 = New Global.System.Data.DataColumn("dblPriTtoUAPEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoUAPEarn2)
            Me.columndblSecTtoPriTEarn2 = New Global.System.Data.DataColumn("dblSecTtoPriTEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoPriTEarn2)
            Me.columndblLELtoSecTearn2 = New Global.System.Data.DataColumn("dblLELtoSecTearn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoSecTearn2)
            Me.columndblPriTtoUAPEarn1 = New Global.System.Data.DataColumn("dblPriTtoUAPEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoUAPEarn1)
            Me.columndblSecTtoPriTEarn1 = New Global.System.Data.DataColumn("dblSecTtoPriTEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoPriTEarn1)
            Me.columndblLELtoSecTearn1 = New Global.System.Data.DataColumn("dblLELtoSecTearn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoSecTearn1)
            Me.columndblSecTtoUAPEarn4 = New Global.System.Data.DataColumn("dblSecTtoUAPEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoUAPEarn4)
            Me.columndblPriTtoSecTEarn4 = New Global.System.Data.DataColumn("dblPriTtoSecTEarn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoSecTEarn4)
            Me.columndblLELtoPriTearn4 = New Global.System.Data.DataColumn("dblLELtoPriTearn4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoPriTearn4)
            Me.columndblSecTtoUAPEarn3 = New Global.System.Data.DataColumn("dblSecTtoUAPEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoUAPEarn3)
            Me.columndblPriTtoSecTEarn3 = New Global.System.Data.DataColumn("dblPriTtoSecTEarn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoSecTEarn3)
            Me.columndblLELtoPriTearn3 = New Global.System.Data.DataColumn("dblLELtoPriTearn3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoPriTearn3)
            Me.columndblSecTtoUAPEarn2 = New Global.System.Data.DataColumn("dblSecTtoUAPEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoUAPEarn2)
            Me.columndblPriTtoSecTEarn2 = New Global.System.Data.DataColumn("dblPriTtoSecTEarn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoSecTEarn2)
            Me.columndblLELtoPriTearn2 = New Global.System.Data.DataColumn("dblLELtoPriTearn2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoPriTearn2)
            Me.columndblSecTtoUAPEarn1 = New Global.System.Data.DataColumn("dblSecTtoUAPEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecTtoUAPEarn1)
            Me.columndblPriTtoSecTEarn1 = New Global.System.Data.DataColumn("dblPriTtoSecTEarn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblPriTtoSecTEarn1)
            Me.columndblLELtoPriTearn1 = New Global.System.Data.DataColumn("dblLELtoPriTearn1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblLELtoPriTearn1)
            Me.columnblnSTgreaterthanPT = New Global.System.Data.DataColumn("blnSTgreaterthanPT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnSTgreaterthanPT)
            Me.columnblnSinglePDF = New Global.System.Data.DataColumn("blnSinglePDF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnSinglePDF)
            Me.columnblnEmailPayslipToEmp = New Global.System.Data.DataColumn("blnEmailPayslipToEmp", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnEmailPayslipToEmp)
            Me.columndblBFShPP = New Global.System.Data.DataColumn("dblBFShPP", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblBFShPP)
            Me.columndblSharedPL = New Global.System.Data.DataColumn("dblSharedPL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSharedPL)
            Me.columndblSecT2UEL1 = New Global.System.Data.DataColumn("dblSecT2UEL1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecT2UEL1)
            Me.columndblSecT2UEL2 = New Global.System.Data.DataColumn("dblSecT2UEL2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecT2UEL2)
            Me.columndblSecT2UEL3 = New Global.System.Data.DataColumn("dblSecT2UEL3", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecT2UEL3)
            Me.columndblSecT2UEL4 = New Global.System.Data.DataColumn("dblSecT2UEL4", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndblSecT2UEL4)
            Me.columnstrCompanyName.MaxLength = 50
            Me.columnstrTaxYear.MaxLength = 10
            Me.columnSTRCOMPANYADDRESS1.MaxLength = 50
            Me.columnSTRCOMPANYADDRESS2.MaxLength = 50
            Me.columnSTRCOMPANYADDRESS3.MaxLength = 50
            Me.columnSTRCOMPANYADDRESS4.MaxLength = 50
            Me.columnSTRCOMPANYPOSTCODE.MaxLength = 9
            Me.columnstrTaxDistrict.MaxLength = 12
            Me.columnstrTaxRef.MaxLength = 15
            Me.columnstrDescription.MaxLength = 50
            Me.columnstrNINumber.MaxLength = 9
            Me.columnstrSurname.MaxLength = 50
            Me.columnstrForenames.MaxLength = 50
            Me.columnstrStaffNo.MaxLength = 20
            Me.columnstrAddress1.MaxLength = 50
            Me.columnstrAddress2.MaxLength = 50
            Me.columnstrAddress3.MaxLength = 50
            Me.columnstrAddress4.MaxLength = 50
            Me.columnstrPostcode.MaxLength = 9
            Me.columnstrNICode.MaxLength = 80
            Me.columndblTax.ReadOnly = true
            Me.columnstrCurTaxCode.MaxLength = 8
            Me.columnlngPKPay.AutoIncrement = true
            Me.columnlngPKPay.AllowDBNull = false
            Me.columnlngPKPay.ReadOnly = true
            Me.columnlngFKLUNICode.AllowDBNull = false
            Me.columnlngPKCompany.AutoIncrement = true
            Me.columnlngPKCompany.AllowDBNull = false
            Me.columnlngPKCompany.ReadOnly = true
            Me.columnlngPKLUTaxYear.AutoIncrement = true
            Me.columnlngPKLUTaxYear.AllowDBNull = false
            Me.columnlngPKLUTaxYear.ReadOnly = true
            Me.columnlngPKEmployee.AutoIncrement = true
            Me.columnlngPKEmployee.AllowDBNull = false
            Me.columnlngPKEmployee.ReadOnly = true
            Me.columnstrPayFrequency.MaxLength = 12
            Me.columnblnCumulativeTaxBasis.AllowDBNull = false
            Me.columnstrPayrollStatus.MaxLength = 20
            Me.columnSTREMPNAME.ReadOnly = true
            Me.columnSTREMPNAME.MaxLength = 131
            Me.columnSTREMPSTAFFNO.ReadOnly = true
            Me.columnSTREMPSTAFFNO.MaxLength = 50
            Me.columnlngFKDivision.AllowDBNull = false
            Me.columnlngFKDepartment.AllowDBNull = false
            Me.columnlngFKLocation.AllowDBNull = false
            Me.columnDBLBFGP.ReadOnly = true
            Me.columnDBLBFTAX.ReadOnly = true
            Me.columnDBLBFSSP.ReadOnly = true
            Me.columnDBLBFSMP.ReadOnly = true
            Me.columnDBLBFWFTC.ReadOnly = true
            Me.columnDBLBFSLOAN.ReadOnly = true
            Me.columnDBLBFSAP.ReadOnly = true
            Me.columnDBLBFSPP.ReadOnly = true
            Me.columnstrShortCode.MaxLength = 10
            Me.columnstrDepartmentName.MaxLength = 40
            Me.columnstrDivisionName.MaxLength = 40
            Me.columnstrLocationName.MaxLength = 40
            Me.columnstrTitle.MaxLength = 50
            Me.columnblnP38Sdeclaration.AllowDBNull = false
            Me.columnstrTaxCode.MaxLength = 8
            Me.columnstrClientNumber.MaxLength = 12
            Me.columnstrNICode1.MaxLength = 35
            Me.columnstrSCONCOMPSuffix4.MaxLength = 1
            Me.columnstrSCONCOMP4.MaxLength = 7
            Me.columnstrNICode4.MaxLength = 35
            Me.columnstrSCONCOMPSuffix3.MaxLength = 1
            Me.columnstrSCONCOMP3.MaxLength = 7
            Me.columnstrNICode3.MaxLength = 35
            Me.columnstrSCONCOMPSuffix2.MaxLength = 1
            Me.columnstrSCONCOMP2.MaxLength = 7
            Me.columnstrNICode2.MaxLength = 35
            Me.columnstrSCONCOMPSuffix1.MaxLength = 1
            Me.columnstrSCONCOMP1.MaxLength = 7
            Me.columnstrCompEmail.MaxLength = 255
            Me.columnstrCompanyEmailPassword.MaxLength = 40
            Me.columnstrEmpEmail.MaxLength = 255
            Me.columnstrEmployeeEmailPassword.MaxLength = 40
            Me.columnDBLBFOSPP.ReadOnly = true
            Me.columnDBLBFASPP.ReadOnly = true
            Me.columnblnSTgreaterthanPT.ReadOnly = true
            Me.columnblnSinglePDF.ReadOnly = true
            Me.columnblnEmailPayslipToEmp.AllowDBNull = false
            Me.columndblBFShPP.ReadOnly = true
            Me.columndblSharedPL.AllowDBNull = false
            Me.ExtendedProperties.Add("Generator_TablePropName", "_qryReportSSRSP60")
            Me.ExtendedProperties.Add("Generator_UserTableName", "qryReportSSRSP60")
        End Sub
        
    End Class
    
End Class
