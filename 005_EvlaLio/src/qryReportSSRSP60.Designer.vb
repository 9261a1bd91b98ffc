Partial Public Class qryReportSSRSP60
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSP60DataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportSSRSP60Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddqryReportSSRSP60Row( _
                    ByVal strCompanyName As String,  _
                    ByVal strTaxYear As String,  _
                    ByVal STRCOMPANYADDRESS1 As String,  _
                    ByVal STRCOMPANYADDRESS2 As String,  _
                    ByVal STRCOMPANYADDRESS3 As String,  _
                    ByVal STRCOMPANYADDRESS4 As String,  _
                    ByVal STRCOMPANYPOSTCODE As String,  _
                    ByVal strTaxDistrict As String,  _
                    ByVal strTaxRef As String,  _
                    ByVal strDescription As String,  _
                    ByVal strNINumber As String,  _
                    ByVal dtmDOB As Date,  _
                    ByVal lngGender As Integer,  _
                    ByVal strSurname As String,  _
                    ByVal strForenames As String,  _
                    ByVal strStaffNo As String,  _
                    ByVal strAddress1 As String,  _
                    ByVal strAddress2 As String,  _
                    ByVal strAddress3 As String,  _
                    ByVal strAddress4 As String,  _
                    ByVal strPostcode As String,  _
                    ByVal strNICode As String,  _
                    ByVal dblNIEE As Double,  _
                    ByVal dblNIER As Double,  _
                    ByVal dblSSP As Double,  _
                    ByVal dblSMP As Double,  _
                    ByVal dblP45GP As Double,  _
                    ByVal dblP45Tax As Double,  _
                    ByVal dblTax As Double,  _
                    ByVal dblSLoanDedn As Double,  _
                    ByVal strCurTaxCode As String,  _
                    ByVal lngTaxWM As Integer,  _
                    ByVal dtmJoinDate As Date,  _
                    ByVal dtmLeaveDate As Date,  _
                    ByVal dblNIEeRebate As Double,  _
                    ByVal dblNIErRebate As Double,  _
                    ByVal lngFKLUNICode As Integer,  _
                    ByVal dblGrossPay As Double,  _
                    ByVal dblTaxCredits As Double,  _
                    ByVal dblTaxGrs As Double,  _
                    ByVal strPayFrequency As String,  _
                    ByVal blnCumulativeTaxBasis As Boolean,  _
                    ByVal strPayrollStatus As String,  _
                    ByVal lngPayStatus As Integer,  _
                    ByVal dblSPP As Double,  _
                    ByVal dblSAP As Double,  _
                    ByVal STREMPNAME As String,  _
                    ByVal STREMPSTAFFNO As String,  _
                    ByVal lngFKDivision As Integer,  _
                    ByVal lngFKDepartment As Integer,  _
                    ByVal lngFKLocation As Integer,  _
                    ByVal DBLBFGP As Double,  _
                    ByVal DBLBFTAX As Double,  _
                    ByVal DBLBFSSP As Double,  _
                    ByVal DBLBFSMP As Double,  _
                    ByVal DBLBFWFTC As Double,  _
                    ByVal DBLBFSLOAN As Double,  _
                    ByVal DBLBFSAP As Double,  _
                    ByVal DBLBFSPP As Double,  _
                    ByVal strShortCode As String,  _
                    ByVal strDepartmentName As String,  _
                    ByVal strDivisionName As String,  _
                    ByVal strLocationName As String,  _
                    ByVal lngLastPayStatus As Integer,  _
                    ByVal strTitle As String,  _
                    ByVal blnP38Sdeclaration As Boolean,  _
                    ByVal strTaxCode As String,  _
                    ByVal strClientNumber As String,  _
                    ByVal lngFKUser As Integer,  _
                    ByVal blnQPayMode As Boolean,  _
                    ByVal strNICode1 As String,  _
                    ByVal dblSumOfdblUP2LELEarn1 As Double,  _
                    ByVal lngECONSCONSelection4 As Integer,  _
                    ByVal strSCONCOMPSuffix4 As String,  _
                    ByVal strSCONCOMP4 As String,  _
                    ByVal dblSumOfdblNIErRefund4 As Double,  _
                    ByVal dblSumOfdblNIEeRefund4 As Double,  _
                    ByVal dblSumOfdblNIErRebate4 As Double,  _
                    ByVal dblSumOfdblNIEeRebate4 As Double,  _
                    ByVal dblSumOfdblNIER4 As Double,  _
                    ByVal dblSumOfdblNIEE4 As Double,  _
                    ByVal dblSumOfdblUAP2UELEarn4 As Double,  _
                    ByVal dblSumOfdblET2UAPEarn4 As Double,  _
                    ByVal dblSumOfdblLEL2ETEarn4 As Double,  _
                    ByVal dblSumOfdblUP2LELEarn4 As Double,  _
                    ByVal strNICode4 As String,  _
                    ByVal lngECONSCONSelection3 As Integer,  _
                    ByVal strSCONCOMPSuffix3 As String,  _
                    ByVal strSCONCOMP3 As String,  _
                    ByVal dblSumOfdblNIErRefund3 As Double,  _
                    ByVal dblSumOfdblNIEeRefund3 As Double,  _
                    ByVal dblSumOfdblNIErRebate3 As Double,  _
                    ByVal dblSumOfdblNIEeRebate3 As Double,  _
                    ByVal dblSumOfdblNIER3 As Double,  _
                    ByVal dblSumOfdblNIEE3 As Double,  _
                    ByVal dblSumOfdblUAP2UELEarn3 As Double,  _
                    ByVal dblSumOfdblET2UAPEarn3 As Double,  _
                    ByVal dblSumOfdblLEL2ETEarn3 As Double,  _
                    ByVal dblSumOfdblUP2LELEarn3 As Double,  _
                    ByVal strNICode3 As String,  _
                    ByVal lngECONSCONSelection2 As Integer,  _
                    ByVal strSCONCOMPSuffix2 As String,  _
                    ByVal strSCONCOMP2 As String,  _
                    ByVal dblSumOfdblNIErRefund2 As Double,  _
                    ByVal dblSumOfdblNIEeRefund2 As Double,  _
                    ByVal dblSumOfdblNIErRebate2 As Double,  _
                    ByVal dblSumOfdblNIEeRebate2 As Double,  _
                    ByVal dblSumOfdblNIER2 As Double,  _
                    ByVal dblSumOfdblNIEE2 As Double,  _
                    ByVal dblSumOfdblUAP2UELEarn2 As Double,  _
                    ByVal dblSumOfdblET2UAPEarn2 As Double,  _
                    ByVal dblSumOfdblLEL2ETEarn2 As Double,  _
                    ByVal dblSumOfdblUP2LELEarn2 As Double,  _
                    ByVal strNICode2 As String,  _
                    ByVal lngECONSCONSelection1 As Integer,  _
                    ByVal strSCONCOMPSuffix1 As String,  _
                    ByVal strSCONCOMP1 As String,  _
                    ByVal dblSumOfdblNIErRefund1 As Double,  _
                    ByVal dblSumOfdblNIEeRefund1 As Double,  _
                    ByVal dblSumOfdblNIErRebate1 As Double,  _
                    ByVal dblSumOfdblNIEeRebate1 As Double,  _
                    ByVal dblSumOfdblNIER1 As Double,  _
                    ByVal dblSumOfdblNIEE1 As Double,  _
                    ByVal dblSumOfdblUAP2UELEarn1 As Double,  _
                    ByVal dblSumOfdblET2UAPEarn1 As Double,  _
                    ByVal dblSumOfdblLEL2ETEarn1 As Double,  _
                    ByVal strCompEmail As String,  _
                    ByVal strCompanyEmailPassword As String,  _
                    ByVal strEmpEmail As String,  _
                    ByVal strEmployeeEmailPassword As String,  _
                    ByVal DBLBFOSPP As Double,  _
                    ByVal DBLBFASPP As Double,  _
                    ByVal dblOSPP As Double,  _
                    ByVal dblPriTtoUAPEarn4 As Double,  _
                    ByVal dblSecTtoPriTEarn4 As Double,  _
                    ByVal dblLELtoSecTearn4 As Double,  _
                    ByVal dblPriTtoUAPEarn3 As Double,  _
                    ByVal dblSecTtoPriTEarn3 As Double,  _
                    ByVal dblLELtoSecTearn3 As Double,  _
                    ByVal dblPriTtoUAPEarn2 As Double,  _
                    ByVal dblSecTtoPriTEarn2 As Double,  _
                    ByVal dblLELtoSecTearn2 As Double,  _
                    ByVal dblPriTtoUAPEarn1 As Double,  _
                    ByVal dblSecTtoPriTEarn1 As Double,  _
                    ByVal dblLELtoSecTearn1 As Double,  _
                    ByVal dblSecTtoUAPEarn4 As Double,  _
                    ByVal dblPriTtoSecTEarn4 As Double,  _
                    ByVal dblLELtoPriTearn4 As Double,  _
                    ByVal dblSecTtoUAPEarn3 As Double,  _
                    ByVal dblPriTtoSecTEarn3 As Double,  _
                    ByVal dblLELtoPriTearn3 As Double,  _
                    ByVal dblSecTtoUAPEarn2 As Double,  _
                    ByVal dblPriTtoSecTEarn2 As Double,  _
                    ByVal dblLELtoPriTearn2 As Double,  _
                    ByVal dblSecTtoUAPEarn1 As Double,  _
                    ByVal dblPriTtoSecTEarn1 As Double,  _
                    ByVal dblLELtoPriTearn1 As Double,  _
                    ByVal blnSTgreaterthanPT As Integer,  _
                    ByVal blnSinglePDF As Integer,  _
                    ByVal blnEmailPayslipToEmp As Boolean,  _
                    ByVal dblBFShPP As Double,  _
                    ByVal dblSharedPL As Double,  _
                    ByVal dblSecT2UEL1 As Double,  _
                    ByVal dblSecT2UEL2 As Double,  _
                    ByVal dblSecT2UEL3 As Double,  _
                    ByVal dblSecT2UEL4 As Double) As qryReportSSRSP60Row
            Dim rowqryReportSSRSP60Row As qryReportSSRSP60Row = CType(Me.NewRow,qryReportSSRSP60Row)
            Dim columnValuesArray() As Object = New Object() {strCompanyName, strTaxYear, STRCOMPANYADDRESS1, STRCOMPANYADDRESS2, STRCOMPANYADDRESS3, STRCOMPANYADDRESS4, STRCOMPANYPOSTCODE, strTaxDistrict, strTaxRef, strDescription, strNINumber, dtmDOB, lngGender, strSurname, strForenames, strStaffNo, strAddress1, strAddress2, strAddress3, strAddress4, strPostcode, strNICode, dblNIEE, dblNIER, dblSSP, dblSMP, dblP45GP, dblP45Tax, dblTax, dblSLoanDedn, strCurTaxCode, lngTaxWM, dtmJoinDate, dtmLeaveDate, dblNIEeRebate, dblNIErRebate, Nothing, lngFKLUNICode, Nothing, Nothing, Nothing, dblGrossPay, dblTaxCredits, dblTaxGrs, strPayFrequency, blnCumulativeTaxBasis, strPayrollStatus, lngPayStatus, dblSPP, dblSAP, STREMPNAME, STREMPSTAFFNO, lngFKDivision, lngFKDepartment, lngFKLocation, DBLBFGP, DBLBFTAX, DBLBFSSP, DBLBFSMP, DBLBFWFTC, DBLBFSLOAN, DBLBFSAP, DBLBFSPP, strShortCode, strDepartmentName, strDivisionName, strLocationName, lngLastPayStatus, strTitle, blnP38Sdeclaration, strTaxCode, strClientNumber, lngFKUser, blnQPayMode, strNICode1, dblSumOfdblUP2LELEarn1, lngECONSCONSelection4, strSCONCOMPSuffix4, strSCONCOMP4, dblSumOfdblNIErRefund4, dblSumOfdblNIEeRefund4, dblSumOfdblNIErRebate4, dblSumOfdblNIEeRebate4, dblSumOfdblNIER4, dblSumOfdblNIEE4, dblSumOfdblUAP2UELEarn4, dblSumOfdblET2UAPEarn4, dblSumOfdblLEL2ETEarn4, dblSumOfdblUP2LELEarn4, strNICode4, lngECONSCONSelection3, strSCONCOMPSuffix3, strSCONCOMP3, dblSumOfdblNIErRefund3, dblSumOfdblNIEeRefund3, dblSumOfdblNIErRebate3, dblSumOfdblNIEeRebate3, dblSumOfdblNIER3, dblSumOfdblNIEE3, dblSumOfdblUAP2UELEarn3, dblSumOfdblET2UAPEarn3, dblSumOfdblLEL2ETEarn3, dblSumOfdblUP2LELEarn3, strNICode3, lngECONSCONSelection2, strSCONCOMPSuffix2, strSCONCOMP2, dblSumOfdblNIErRefund2, dblSumOfdblNIEeRefund2, dblSumOfdblNIErRebate2, dblSumOfdblNIEeRebate2, dblSumOfdblNIER2, dblSumOfdblNIEE2, dblSumOfdblUAP2UELEarn2, dblSumOfdblET2UAPEarn2, dblSumOfdblLEL2ETEarn2, dblSumOfdblUP2LELEarn2, strNICode2, lngECONSCONSelection1, strSCONCOMPSuffix1, strSCONCOMP1, dblSumOfdblNIErRefund1, dblSumOfdblNIEeRefund1, dblSumOfdblNIErRebate1, dblSumOfdblNIEeRebate1, dblSumOfdblNIER1, dblSumOfdblNIEE1, dblSumOfdblUAP2UELEarn1, dblSumOfdblET2UAPEarn1, dblSumOfdblLEL2ETEarn1, strCompEmail, strCompanyEmailPassword, strEmpEmail, strEmployeeEmailPassword, DBLBFOSPP, DBLBFASPP, dblOSPP, dblPriTtoUAPEarn4, dblSecTtoPriTEarn4, dblLELtoSecTearn4, dblPriTtoUAPEarn3, dblSecTtoPriTEarn3, dblLELtoSecTearn3, dblPriTtoUAPEarn2, dblSecTtoPriTEarn2, dblLELtoSecTearn2, dblPriTtoUAPEarn1, dblSecTtoPriTEarn1, dblLELtoSecTearn1, dblSecTtoUAPEarn4, dblPriTtoSecTEarn4, dblLELtoPriTearn4, dblSecTtoUAPEarn3, dblPriTtoSecTEarn3, dblLELtoPriTearn3, dblSecTtoUAPEarn2, dblPriTtoSecTEarn2, dblLELtoPriTearn2, dblSecTtoUAPEarn1, dblPriTtoSecTEarn1, dblLELtoPriTearn1, blnSTgreaterthanPT, blnSinglePDF, blnEmailPayslipToEmp, dblBFShPP, dblSharedPL, dblSecT2UEL1, dblSecT2UEL2, dblSecT2UEL3, dblSecT2UEL4}
            rowqryReportSSRSP60Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowqryReportSSRSP60Row)
            Return rowqryReportSSRSP60Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As qryReportSSRSP60DataTable = CType(MyBase.Clone,qryReportSSRSP60DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New qryReportSSRSP60DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnstrCompanyName = MyBase.Columns("strCompanyName")
            Me.columnstrTaxYear = MyBase.Columns("strTaxYear")
            Me.columnSTRCOMPANYADDRESS1 = MyBase.Columns("STRCOMPANYADDRESS1")
            Me.columnSTRCOMPANYADDRESS2 = MyBase.Columns("STRCOMPANYADDRESS2")
            Me.columnSTRCOMPANYADDRESS3 = MyBase.Columns("STRCOMPANYADDRESS3")
            Me.columnSTRCOMPANYADDRESS4 = MyBase.Columns("STRCOMPANYADDRESS4")
            Me.columnSTRCOMPANYPOSTCODE = MyBase.Columns("STRCOMPANYPOSTCODE")
            Me.columnstrTaxDistrict = MyBase.Columns("strTaxDistrict")
            Me.columnstrTaxRef = MyBase.Columns("strTaxRef")
            Me.columnstrDescription = MyBase.Columns("strDescription")
            Me.columnstrNINumber = MyBase.Columns("strNINumber")
            Me.columndtmDOB = MyBase.Columns("dtmDOB")
            Me.columnlngGender = MyBase.Columns("lngGender")
            Me.columnstrSurname = MyBase.Columns("strSurname")
            Me.columnstrForenames = MyBase.Columns("strForenames")
            Me.columnstrStaffNo = MyBase.Columns("strStaffNo")
            Me.columnstrAddress1 = MyBase.Columns("strAddress1")
            Me.columnstrAddress2 = MyBase.Columns("strAddress2")
            Me.columnstrAddress3 = MyBase.Columns("strAddress3")
            Me.columnstrAddress4 = MyBase.Columns("strAddress4")
            Me.columnstrPostcode = MyBase.Columns("strPostcode")
            Me.columnstrNICode = MyBase.Columns("strNICode")
            Me.columndblNIEE = MyBase.Columns("dblNIEE")
            Me.columndblNIER = MyBase.Columns("dblNIER")
            Me.columndblSSP = MyBase.Columns("dblSSP")
            Me.columndblSMP = MyBase.Columns("dblSMP")
            Me.columndblP45GP = MyBase.Columns("dblP45GP")
            Me.columndblP45Tax = MyBase.Columns("dblP45Tax")
            Me.columndblTax = MyBase.Columns("dblTax")
            Me.columndblSLoanDedn = MyBase.Columns("dblSLoanDedn")
            Me.columnstrCurTaxCode = MyBase.Columns("strCurTaxCode")
            Me.columnlngTaxWM = MyBase.Columns("lngTaxWM")
            Me.columndtmJoinDate = MyBase.Columns("dtmJoinDate")
            Me.columndtmLeaveDate = MyBase.Columns("dtmLeaveDate")
            Me.columndblNIEeRebate = MyBase.Columns("dblNIEeRebate")
            Me.columndblNIErRebate = MyBase.Columns("dblNIErRebate")
            Me.columnlngPKPay = MyBase.Columns("lngPKPay")
            Me.columnlngFKLUNICode = MyBase.Columns("lngFKLUNICode")
            Me.columnlngPKCompany = MyBase.Columns("lngPKCompany")
            Me.columnlngPKLUTaxYear = MyBase.Columns("lngPKLUTaxYear")
            Me.columnlngPKEmployee = MyBase.Columns("lngPKEmployee")
            Me.columndblGrossPay = MyBase.Columns("dblGrossPay")
            Me.columndblTaxCredits = MyBase.Columns("dblTaxCredits")
            Me.columndblTaxGrs = MyBase.Columns("dblTaxGrs")
            Me.columnstrPayFrequency = MyBase.Columns("strPayFrequency")
            Me.columnblnCumulativeTaxBasis = MyBase.Columns("blnCumulativeTaxBasis")
            Me.columnstrPayrollStatus = MyBase.Columns("strPayrollStatus")
            Me.columnlngPayStatus = MyBase.Columns("lngPayStatus")
            Me.columndblSPP = MyBase.Columns("dblSPP")
            Me.columndblSAP = MyBase.Columns("dblSAP")
            Me.columnSTREMPNAME = MyBase.Columns("STREMPNAME")
            Me.columnSTREMPSTAFFNO = MyBase.Columns("STREMPSTAFFNO")
            Me.columnlngFKDivision = MyBase.Columns("lngFKDivision")
            Me.columnlngFKDepartment = MyBase.Columns("lngFKDepartment")
            Me.columnlngFKLocation = MyBase.Columns("lngFKLocation")
            Me.columnDBLBFGP = MyBase.Columns("DBLBFGP")
            Me.columnDBLBFTAX = MyBase.Columns("DBLBFTAX")
            Me.columnDBLBFSSP = MyBase.Columns("DBLBFSSP")
            Me.columnDBLBFSMP = MyBase.Columns("DBLBFSMP")
            Me.columnDBLBFWFTC = MyBase.Columns("DBLBFWFTC")
            Me.columnDBLBFSLOAN = MyBase.Columns("DBLBFSLOAN")
            Me.columnDBLBFSAP = MyBase.Columns("DBLBFSAP")
            Me.columnDBLBFSPP = MyBase.Columns("DBLBFSPP")
            Me.columnstrShortCode = MyBase.Columns("strShortCode")
            Me.columnstrDepartmentName = MyBase.Columns("strDepartmentName")
            Me.columnstrDivisionName = MyBase.Columns("strDivisionName")
            Me.columnstrLocationName = MyBase.Columns("strLocationName")
            Me.columnlngLastPayStatus = MyBase.Columns("lngLastPayStatus")
            Me.columnstrTitle = MyBase.Columns("strTitle")
            Me.columnblnP38Sdeclaration = MyBase.Columns("blnP38Sdeclaration")
            Me.columnstrTaxCode = MyBase.Columns("strTaxCode")
            Me.columnstrClientNumber = MyBase.Columns("strClientNumber")
            Me.columnlngFKUser = MyBase.Columns("lngFKUser")
            Me.columnblnQPayMode = MyBase.Columns("blnQPayMode")
            Me.columnstrNICode1 = MyBase.Columns("strNICode1")
            Me.columndblSumOfdblUP2LELEarn1 = MyBase.Columns("dblSumOfdblUP2LELEarn1")
            Me.columnlngECONSCONSelection4 = MyBase.Columns("lngECONSCONSelection4")
            Me.columnstrSCONCOMPSuffix4 = MyBase.Columns("strSCONCOMPSuffix4")
            Me.columnstrSCONCOMP4 = MyBase.Columns("strSCONCOMP4")
            Me.columndblSumOfdblNIErRefund4 = MyBase.Columns("dblSumOfdblNIErRefund4")
            Me.columndblSumOfdblNIEeRefund4 = MyBase.Columns("dblSumOfdblNIEeRefund4")
            Me.columndblSumOfdblNIErRebate4 = MyBase.Columns("dblSumOfdblNIErRebate4")
            Me.columndblSumOfdblNIEeRebate4 = MyBase.Columns("dblSumOfdblNIEeRebate4")
            Me.columndblSumOfdblNIER4 = MyBase.Columns("dblSumOfdblNIER4")
            Me.columndblSumOfdblNIEE4 = MyBase.Columns("dblSumOfdblNIEE4")
            Me.columndblSumOfdblUAP2UELEarn4 = MyBase.Columns("dblSumOfdblUAP2UELEarn4")
            Me.columndblSumOfdblET2UAPEarn4 = MyBase.Columns("dblSumOfdblET2UAPEarn4")
            Me.columndblSumOfdblLEL2ETEarn4 = MyBase.Columns("dblSumOfdblLEL2ETEarn4")
            Me.columndblSumOfdblUP2LELEarn4 = MyBase.Columns("dblSumOfdblUP2LELEarn4")
            Me.columnstrNICode4 = MyBase.Columns("strNICode4")
            Me.columnlngECONSCONSelection3 = MyBase.Columns("lngECONSCONSelection3")
            Me.columnstrSCONCOMPSuffix3 = MyBase.Columns("strSCONCOMPSuffix3")
            Me.columnstrSCONCOMP3 = MyBase.Columns("strSCONCOMP3")
            Me.columndblSumOfdblNIErRefund3 = MyBase.Columns("dblSumOfdblNIErRefund3")
            Me.columndblSumOfdblNIEeRefund3 = MyBase.Columns("dblSumOfdblNIEeRefund3")
            Me.columndblSumOfdblNIErRebate3 = MyBase.Columns("dblSumOfdblNIErRebate3")
            Me.columndblSumOfdblNIEeRebate3 = MyBase.Columns("dblSumOfdblNIEeRebate3")
            Me.columndblSumOfdblNIER3 = MyBase.Columns("dblSumOfdblNIER3")
            Me.columndblSumOfdblNIEE3 = MyBase.Columns("dblSumOfdblNIEE3")
            Me.columndblSumOfdblUAP2UELEarn3 = MyBase.Columns("dblSumOfdblUAP2UELEarn3")
            Me.columndblSumOfdblET2UAPEarn3 = MyBase.Columns("dblSumOfdblET2UAPEarn3")
            Me.columndblSumOfdblLEL2ETEarn3 = MyBase.Columns("dblSumOfdblLEL2ETEarn3")
            Me.columndblSumOfdblUP2LELEarn3 = MyBase.Columns("dblSumOfdblUP2LELEarn3")
            Me.columnstrNICode3 = MyBase.Columns("strNICode3")
            Me.columnlngECONSCONSelection2 = MyBase.Columns("lngECONSCONSelection2")
            Me.columnstrSCONCOMPSuffix2 = MyBase.Columns("strSCONCOMPSuffix2")
            Me.columnstrSCONCOMP2 = MyBase.Columns("strSCONCOMP2")
            Me.columndblSumOfdblNIErRefund2 = MyBase.Columns("dblSumOfdblNIErRefund2")
            Me.columndblSumOfdblNIEeRefund2 = MyBase.Columns("dblSumOfdblNIEeRefund2")
            Me.columndblSumOfdblNIErRebate2 = MyBase.Columns("dblSumOfdblNIErRebate2")
            Me.columndblSumOfdblNIEeRebate2 = MyBase.Columns("dblSumOfdblNIEeRebate2")
            Me.columndblSumOfdblNIER2 = MyBase.Columns("dblSumOfdblNIER2")
            Me.columndblSumOfdblNIEE2 = MyBase.Columns("dblSumOfdblNIEE2")
            Me.columndblSumOfdblUAP2UELEarn2 = MyBase.Columns("dblSumOfdblUAP2UELEarn2")
            Me.columndblSumOfdblET2UAPEarn2 = MyBase.Columns("dblSumOfdblET2UAPEarn2")
            Me.columndblSumOfdblLEL2ETEarn2 = MyBase.Columns("dblSumOfdblLEL2ETEarn2")
            Me.columndblSumOfdblUP2LELEarn2 = MyBase.Columns("dblSumOfdblUP2LELEarn2")
            Me.columnstrNICode2 = MyBase.Columns("strNICode2")
            Me.columnlngECONSCONSelection1 = MyBase.Columns("lngECONSCONSelection1")
            Me.columnstrSCONCOMPSuffix1 = MyBase.Columns("strSCONCOMPSuffix1")
            Me.columnstrSCONCOMP1 = MyBase.Columns("strSCONCOMP1")
            Me.columndblSumOfdblNIErRefund1 = MyBase.Columns("dblSumOfdblNIErRefund1")
            Me.columndblSumOfdblNIEeRefund1 = MyBase.Columns("dblSumOfdblNIEeRefund1")
            Me.columndblSumOfdblNIErRebate1 = MyBase.Columns("dblSumOfdblNIErRebate1")
            Me.columndblSumOfdblNIEeRebate1 = MyBase.Columns("dblSumOfdblNIEeRebate1")
            Me.columndblSumOfdblNIER1 = MyBase.Columns("dblSumOfdblNIER1")
            Me.columndblSumOfdblNIEE1 = MyBase.Columns("dblSumOfdblNIEE1")
            Me.columndblSumOfdblUAP2UELEarn1 = MyBase.Columns("dblSumOfdblUAP2UELEarn1")
            Me.columndblSumOfdblET2UAPEarn1 = MyBase.Columns("dblSumOfdblET2UAPEarn1")
            Me.columndblSumOfdblLEL2ETEarn1 = MyBase.Columns("dblSumOfdblLEL2ETEarn1")
            Me.columnstrCompEmail = MyBase.Columns("strCompEmail")
            Me.columnstrCompanyEmailPassword = MyBase.Columns("strCompanyEmailPassword")
            Me.columnstrEmpEmail = MyBase.Columns("strEmpEmail")
            Me.columnstrEmployeeEmailPassword = MyBase.Columns("strEmployeeEmailPassword")
            Me.columnDBLBFOSPP = MyBase.Columns("DBLBFOSPP")
            Me.columnDBLBFASPP = MyBase.Columns("DBLBFASPP")
            Me.columndblOSPP = MyBase.Columns("dblOSPP")
            Me.columndblPriTtoUAPEarn4 = MyBase.Columns("dblPriTtoUAPEarn4")
            Me.columndblSecTtoPriTEarn4 = MyBase.Columns("dblSecTtoPriTEarn4")
            Me.columndblLELtoSecTearn4 = MyBase.Columns("dblLELtoSecTearn4")
            Me.columndblPriTtoUAPEarn3 = MyBase.Columns("dblPriTtoUAPEarn3")
            Me.columndblSecTtoPriTEarn3 = MyBase.Columns("dblSecTtoPriTEarn3")
            Me.columndblLELtoSecTearn3 = MyBase.Columns("dblLELtoSecTearn3")
            Me.columndblPriTtoUAPEarn2 = MyBase.Columns("dblPriTtoUAPEarn2")
            Me.columndblSecTtoPriTEarn2 = MyBase.Columns("dblSecTtoPriTEarn2")
            Me.columndblLELtoSecTearn2 = MyBase.Columns("dblLELtoSecTearn2")
            Me.columndblPriTtoUAPEarn1 = MyBase.Columns("dblPriTtoUAPEarn1")
            Me.columndblSecTtoPriTEarn1 = MyBase.Columns("dblSecTtoPriTEarn1")
            Me.columndblLELtoSecTearn1 = MyBase.Columns("dblLELtoSecTearn1")
            Me.columndblSecTtoUAPEarn4 = MyBase.Columns("dblSecTtoUAPEarn4")
            Me.columndblPriTtoSecTEarn4 = MyBase.Columns("dblPriTtoSecTEarn4")
            Me.columndblLELtoPriTearn4 = MyBase.Columns("dblLELtoPriTearn4")
            Me.columndblSecTtoUAPEarn3 = MyBase.Columns("dblSecTtoUAPEarn3")
            Me.columndblPriTtoSecTEarn3 = MyBase.Columns("dblPriTtoSecTEarn3")
            Me.columndblLELtoPriTearn3 = MyBase.Columns("dblLELtoPriTearn3")
            Me.columndblSecTtoUAPEarn2 = MyBase.Columns("dblSecTtoUAPEarn2")
            Me.columndblPriTtoSecTEarn2 = MyBase.Columns("dblPriTtoSecTEarn2")
            Me.columndblLELtoPriTearn2 = MyBase.Columns("dblLELtoPriTearn2")
            Me.columndblSecTtoUAPEarn1 = MyBase.Columns("dblSecTtoUAPEarn1")
            Me.columndblPriTtoSecTEarn1 = MyBase.Columns("dblPriTtoSecTEarn1")
            Me.columndblLELtoPriTearn1 = MyBase.Columns("dblLELtoPriTearn1")
            Me.columnblnSTgreaterthanPT = MyBase.Columns("blnSTgreaterthanPT")
            Me.columnblnSinglePDF = MyBase.Columns("blnSinglePDF")
            Me.columnblnEmailPayslipToEmp = MyBase.Columns("blnEmailPayslipToEmp")
            Me.columndblBFShPP = MyBase.Columns("dblBFShPP")
            Me.columndblSharedPL = MyBase.Columns("dblSharedPL")
            Me.columndblSecT2UEL1 = MyBase.Columns("dblSecT2UEL1")
            Me.columndblSecT2UEL2 = MyBase.Columns("dblSecT2UEL2")
            Me.columndblSecT2UEL3 = MyBase.Columns("dblSecT2UEL3")
            Me.columndblSecT2UEL4 = MyBase.Columns("dblSecT2UEL4")
        End Sub
        
    End Class
    
End Class
