Option Strict Off
Option Explicit On

Partial Public Class dstEmployeeRecordCard
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportEmployeeRecordCardDataTable
        Inherits Global.System.Data.TypedTableBase(Of qryReportEmployeeRecordCardRow)
        
        Private columnlngPKEmployee As Global.System.Data.DataColumn
        
        Private columnstrCompanyName As Global.System.Data.DataColumn
        
        Private columnstrStaffNo As Global.System.Data.DataColumn
        
        Private columnstrSurname As Global.System.Data.DataColumn
        
        Private columnstrForenames As Global.System.Data.DataColumn
        
        Private columnlngGender As Global.System.Data.DataColumn
        
        Private columnstrAddress1 As Global.System.Data.DataColumn
        
        Private columnstrAddress2 As Global.System.Data.DataColumn
        
        Private columnstrAddress3 As Global.System.Data.DataColumn
        
        Private columnstrAddress4 As Global.System.Data.DataColumn
        
        Private columnstrPostcode As Global.System.Data.DataColumn
        
        Private columnlngMaritalStatus As Global.System.Data.DataColumn
        
        Private columndtmDOB As Global.System.Data.DataColumn
        
        Private columndtmJoinDate As Global.System.Data.DataColumn
        
        Private columndtmLeaveDate As Global.System.Data.DataColumn
        
        Private columnblnDirector As Global.System.Data.DataColumn
        
        Private columndtmDirectorDate As Global.System.Data.DataColumn
        
        Private columnstrCurTaxCode As Global.System.Data.DataColumn
        
        Private columnblnCumulativeTaxBasis As Global.System.Data.DataColumn
        
        Private columnstrNINumber As Global.System.Data.DataColumn
        
        Private columndblPayRate As Global.System.Data.DataColumn
        
        Private columnblnSalaried As Global.System.Data.DataColumn
        
        Private columndblStdHours As Global.System.Data.DataColumn
        
        Private columndtmPayDate As Global.System.Data.DataColumn
        
        Private columnblnPayOvertime As Global.System.Data.DataColumn
        
        Private columnblnSSPAllowed As Global.System.Data.DataColumn
        
        Private columndtmSSPStartDate As Global.System.Data.DataColumn
        
        Private columnlngSSPQualifyingDays As Global.System.Data.DataColumn
        
        Private columndblHolsAllowance As Global.System.Data.DataColumn
        
        Private columndblHolsTaken As Global.System.Data.DataColumn
        
        Private columnblnStudentLoan As Global.System.Data.DataColumn
        
        Private columnDBLGP As Global.System.Data.DataColumn
        
        Private columnDBLTAX As Global.System.Data.DataColumn
        
        Private columnDBLROUND As Global.System.Data.DataColumn
        
        Private columnDBLSSP As Global.System.Data.DataColumn
        
        Private columnDBLSMP As Global.System.Data.DataColumn
        
        Private columnDBLSMPRECLAIM As Global.System.Data.DataColumn
        
        Private columnDBLSLOAN As Global.System.Data.DataColumn
        
        Private columnDBLWFTC As Global.System.Data.DataColumn
        
        Private columnDBLNICARS As Global.System.Data.DataColumn
        
        Private columnDBLNIHOLIDAY As Global.System.Data.DataColumn
        
        Private columnstrBankSortCode As Global.System.Data.DataColumn
        
        Private columnstrBankName As Global.System.Data.DataColumn
        
        Private columnstrBankBranch As Global.System.Data.DataColumn
        
        Private columnstrBankAccountNo As Global.System.Data.DataColumn
        
        Private columnstrBankAccountName As Global.System.Data.DataColumn
        
        Private columnstrBSocRollNo As Global.System.Data.DataColumn
        
        Private columnstrBOBSAutopayNo As Global.System.Data.DataColumn
        
        Private columnstrTitle As Global.System.Data.DataColumn
        
        Private columnstrPayFrequency As Global.System.Data.DataColumn
        
        Private columnstrPayrollStatus As Global.System.Data.DataColumn
        
        Private columnstrPaymentMethod As Global.System.Data.DataColumn
        
        Private columnstrNICode As Global.System.Data.DataColumn
        
        Private columnstrDepartmentName As Global.System.Data.DataColumn
        
        Private columnstrDivisionName As Global.System.Data.DataColumn
        
        Private columnstrLocationName As Global.System.Data.DataColumn
        
        Private columnLNGTAXWM As Global.System.Data.DataColumn
        
        Private columnDBLNETPAY As Global.System.Data.DataColumn
        
        Private columndblP45GP As Global.System.Data.DataColumn
        
        Private columndblP45Tax As Global.System.Data.DataColumn
        
        Private columnlngPKCompany As Global.System.Data.DataColumn
        
        Private columnstrEmpName As Global.System.Data.DataColumn
        
        Private columnstrEmpStaffNo As Global.System.Data.DataColumn
        
        Private columndblMPEEMain As Global.System.Data.DataColumn
        
        Private columndblMPERMain As Global.System.Data.DataColumn
        
        Private columnblnEmployeePercentageMain As Global.System.Data.DataColumn
        
        Private columnblnEmployerPercentageMain As Global.System.Data.DataColumn
        
        Private columnblnLimitsMain As Global.System.Data.DataColumn
        
        Private columnstrDescriptionMain As Global.System.Data.DataColumn
        
        Private columndblMPEEAdd As Global.System.Data.DataColumn
        
        Private columndblMPERAdd As Global.System.Data.DataColumn
        
        Private columnblnEmployeePercentageAdd As Global.System.Data.DataColumn
        
        Private columnblnEmployerPercentageAdd As Global.System.Data.DataColumn
        
        Private columnstrDescriptionAdd As Global.System.Data.DataColumn
        
        Private columnblnMainPensionAdd As Global.System.Data.DataColumn
        
        Private columnblnMainPensionMain As Global.System.Data.DataColumn
        
        Private columnstrPensionFundNameAdd As Global.System.Data.DataColumn
        
        Private columnstrPensionFundNameMain As Global.System.Data.DataColumn
        
        Private columnBLNEMPLOYERPAYSEENIREBATE As Global.System.Data.DataColumn
        
        Private columndblEePercentMain As Global.System.Data.DataColumn
        
        Private columndblErPercentMain As Global.System.Data.DataColumn
        
        Private columndblEePercentAdd As Global.System.Data.DataColumn
        
        Private columndblErPercentAdd As Global.System.Data.DataColumn
        
        Private columnstrEmployeeSchemeRefMain As Global.System.Data.DataColumn
        
        Private columnstrEmployeeSchemeRefAdd As Global.System.Data.DataColumn
        
        Private columnstrIRPRNumber As Global.System.Data.DataColumn
        
        Private columnDBLTAXGRS As Global.System.Data.DataColumn
        
        Private columnCountOflngFKEmployee As Global.System.Data.DataColumn
        
        Private columnstrTaxDistrict As Global.System.Data.DataColumn
        
        Private columnstrTaxCode As Global.System.Data.DataColumn
        
        Private columnblnCumPrevious As Global.System.Data.DataColumn
        
        Private columndtmDateLeft As Global.System.Data.DataColumn
        
        Private columnblnSloanPrevious As Global.System.Data.DataColumn
        
        Private columndblP11Tax As Global.System.Data.DataColumn
        
        Private columnstrTaxRef As Global.System.Data.DataColumn
        
        Private columnlngLastPayPeriod As Global.System.Data.DataColumn
        
        Private columnblnWeekly As Global.System.Data.DataColumn
        
        Private columnblnP6Details As Global.System.Data.DataColumn
        
        Private columnblnNoPayUntilApril As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function AddqryReportEmployeeRecordCardRow( _
                    ByVal strCompanyName As String,  _
                    ByVal strStaffNo As String,  _
                    ByVal strSurname As String,  _
                    ByVal strForenames As String,  _
                    ByVal lngGender As Integer,  _
                    ByVal strAddress1 As String,  _
                    ByVal strAddress2 As String,  _
                    ByVal strAddress3 As String,  _
                    ByVal strAddress4 As String,  _
                    ByVal strPostcode As String,  _
                    ByVal lngMaritalStatus As Integer,  _
                    ByVal dtmDOB As Date,  _
                    ByVal dtmJoinDate As Date,  _
                    ByVal dtmLeaveDate As Date,  _
                    ByVal blnDirector As Boolean,  _
                    ByVal dtmDirectorDate As Date,  _
                    ByVal strCurTaxCode As String,  _
                    ByVal blnCumulativeTaxBasis As Boolean,  _
                    ByVal strNINumber As String,  _
                    ByVal dblPayRate As Double,  _
                    ByVal blnSalaried As Boolean,  _
                    ByVal dblStdHours As Double,  _
                    ByVal dtmPayDate As Date,  _
                    ByVal blnPayOvertime As Boolean,  _
                    ByVal blnSSPAllowed As Boolean,  _
                    ByVal dtmSSPStartDate As Date,  _
                    ByVal lngSSPQualifyingDays As Integer,  _
                    ByVal dblHolsAllowance As Double,  _
                    ByVal dblHolsTaken As Double,  _
                    ByVal blnStudentLoan As Boolean,  _
                    ByVal DBLGP As Double,  _
                    ByVal DBLTAX As Double,  _
                    ByVal DBLROUND As Double,  _
                    ByVal DBLSSP As Double,  _
                    ByVal DBLSMP As Double,  _
                    ByVal DBLSMPRECLAIM As Double,  _
                    ByVal DBLSLOAN As Double,  _
                    ByVal DBLWFTC As Double,  _
                    ByVal DBLNICARS As Double,  _
                    ByVal DBLNIHOLIDAY As Double,  _
                    ByVal strBankSortCode As String,  _
                    ByVal strBankName As String,  _
                    ByVal strBankBranch As String,  _
                    ByVal strBankAccountNo As String,  _
                    ByVal strBankAccountName As String,  _
                    ByVal strBSocRollNo As String,  _
                    ByVal strBOBSAutopayNo As String,  _
                    ByVal strTitle As String,  _
                    ByVal strPayFrequency As String,  _
                    ByVal strPayrollStatus As String,  _
                    ByVal strPaymentMethod As String,  _
                    ByVal strNICode As String,  _
                    ByVal strDepartmentName As String,  _
                    ByVal strDivisionName As String,  _
                    ByVal strLocationName As String,  _
                    ByVal LNGTAXWM As Integer,  _
                    ByVal DBLNETPAY As Double,  _
                    ByVal dblP45GP As Double,  _
                    ByVal dblP45Tax As Double,  _
                    ByVal strEmpName As String,  _
                    ByVal strEmpStaffNo As String,  _
                    ByVal dblMPEEMain As Double,  _
                    ByVal dblMPERMain As Double,  _
                    ByVal blnEmployeePercentageMain As Boolean,  _
                    ByVal blnEmployerPercentageMain As Boolean,  _
                    ByVal blnLimitsMain As Boolean,  _
                    ByVal strDescriptionMain As String,  _
                    ByVal dblMPEEAdd As Double,  _
                    ByVal dblMPERAdd As Double,  _
                    ByVal blnEmployeePercentageAdd As Boolean,  _
                    ByVal blnEmployerPercentageAdd As Boolean,  _
                    ByVal strDescriptionAdd As String,  _
                    ByVal blnMainPensionAdd As Boolean,  _
                    ByVal blnMainPensionMain As Boolean,  _
                    ByVal strPensionFundNameAdd As String,  _
                    ByVal strPensionFundNameMain As String,  _
                    ByVal BLNEMPLOYERPAYSEENIREBATE As Boolean,  _
                    ByVal dblEePercentMain As Double,  _
                    ByVal dblErPercentMain As Double,  _
                    ByVal dblEePercentAdd As Double,  _
                    ByVal dblErPercentAdd As Double,  _
                    ByVal strEmployeeSchemeRefMain As String,  _
                    ByVal strEmployeeSchemeRefAdd As String,  _
                    ByVal strIRPRNumber As String,  _
                    ByVal DBLTAXGRS As Double,  _
                    ByVal CountOflngFKEmployee As Integer,  _
                    ByVal strTaxDistrict As String,  _
                    ByVal strTaxCode As String,  _
                    ByVal blnCumPrevious As Boolean,  _
                    ByVal dtmDateLeft As Date,  _
                    ByVal blnSloanPrevious As Boolean,  _
                    ByVal dblP11Tax As Double,  _
                    ByVal strTaxRef As String,  _
                    ByVal lngLastPayPeriod As Integer,  _
                    ByVal blnWeekly As Boolean,  _
                    ByVal blnP6Details As Boolean,  _
                    ByVal blnNoPayUntilApril As Boolean) As qryReportEmployeeRecordCardRow
            Dim qryReportEmployeeRecordCardRowItem As qryReportEmployeeRecordCardRow = CType(Me.NewRow,qryReportEmployeeRecordCardRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, strCompanyName, strStaffNo, strSurname, strForenames, lngGender, strAddress1, strAddress2, strAddress3, strAddress4, strPostcode, lngMaritalStatus, dtmDOB, dtmJoinDate, dtmLeaveDate, blnDirector, dtmDirectorDate, strCurTaxCode, blnCumulativeTaxBasis, strNINumber, dblPayRate, blnSalaried, dblStdHours, dtmPayDate, blnPayOvertime, blnSSPAllowed, dtmSSPStartDate, lngSSPQualifyingDays, dblHolsAllowance, dblHolsTaken, blnStudentLoan, DBLGP, DBLTAX, DBLROUND, DBLSSP, DBLSMP, DBLSMPRECLAIM, DBLSLOAN, DBLWFTC, DBLNICARS, DBLNIHOLIDAY, strBankSortCode, strBankName, strBankBranch, strBankAccountNo, strBankAccountName, strBSocRollNo, strBOBSAutopayNo, strTitle, strPayFrequency, strPayrollStatus, strPaymentMethod, strNICode, strDepartmentName, strDivisionName, strLocationName, LNGTAXWM, DBLNETPAY, dblP45GP, dblP45Tax, Nothing, strEmpName, strEmpStaffNo, dblMPEEMain, dblMPERMain, blnEmployeePercentageMain, blnEmployerPercentageMain, blnLimitsMain, strDescriptionMain, dblMPEEAdd, dblMPERAdd, blnEmployeePercentageAdd, blnEmployerPercentageAdd, strDescriptionAdd, blnMainPensionAdd, blnMainPensionMain, strPensionFundNameAdd, strPensionFundNameMain, BLNEMPLOYERPAYSEENIREBATE, dblEePercentMain, dblErPercentMain, dblEePercentAdd, dblErPercentAdd, strEmployeeSchemeRefMain, strEmployeeSchemeRefAdd, strIRPRNumber, DBLTAXGRS, CountOflngFKEmployee, strTaxDistrict, strTaxCode, blnCumPrevious, dtmDateLeft, blnSloanPrevious, dblP11Tax, strTaxRef, lngLastPayPeriod, blnWeekly, blnP6Details, blnNoPayUntilApril}
            qryReportEmployeeRecordCardRowItem.ItemArray = columnValuesArray
            Me.Rows.Add(qryReportEmployeeRecordCardRowItem)
            Return qryReportEmployeeRecordCardRowItem
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As qryReportEmployeeRecordCardDataTable = CType(MyBase.Clone,qryReportEmployeeRecordCardDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New qryReportEmployeeRecordCardDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnlngPKEmployee = MyBase.Columns("lngPKEmployee")
            Me.columnstrCompanyName = MyBase.Columns("strCompanyName")
            Me.columnstrStaffNo = MyBase.Columns("strStaffNo")
            Me.columnstrSurname = MyBase.Columns("strSurname")
            Me.columnstrForenames = MyBase.Columns("strForenames")
            Me.columnlngGender = MyBase.Columns("lngGender")
            Me.columnstrAddress1 = MyBase.Columns("strAddress1")
            Me.columnstrAddress2 = MyBase.Columns("strAddress2")
            Me.columnstrAddress3 = MyBase.Columns("strAddress3")
            Me.columnstrAddress4 = MyBase.Columns("strAddress4")
            Me.columnstrPostcode = MyBase.Columns("strPostcode")
            Me.columnlngMaritalStatus = MyBase.Columns("lngMaritalStatus")
            Me.columndtmDOB = MyBase.Columns("dtmDOB")
            Me.columndtmJoinDate = MyBase.Columns("dtmJoinDate")
            Me.columndtmLeaveDate = MyBase.Columns("dtmLeaveDate")
            Me.columnblnDirector = MyBase.Columns("blnDirector")
            Me.columndtmDirectorDate = MyBase.Columns("dtmDirectorDate")
            Me.columnstrCurTaxCode = MyBase.Columns("strCurTaxCode")
            Me.columnblnCumulativeTaxBasis = MyBase.Columns("blnCumulativeTaxBasis")
            Me.columnstrNINumber = MyBase.Columns("strNINumber")
            Me.columndblPayRate = MyBase.Columns("dblPayRate")
            Me.columnblnSalaried = MyBase.Columns("blnSalaried")
            Me.columndblStdHours = MyBase.Columns("dblStdHours")
            Me.columndtmPayDate = MyBase.Columns("dtmPayDate")
            Me.columnblnPayOvertime = MyBase.Columns("blnPayOvertime")
            Me.columnblnSSPAllowed = MyBase.Columns("blnSSPAllowed")
            Me.columndtmSSPStartDate = MyBase.Columns("dtmSSPStartDate")
            Me.columnlngSSPQualifyingDays = MyBase.Columns("lngSSPQualifyingDays")
            Me.columndblHolsAllowance = MyBase.Columns("dblHolsAllowance")
            Me.columndblHolsTaken = MyBase.Columns("dblHolsTaken")
            Me.columnblnStudentLoan = MyBase.Columns("blnStudentLoan")
            Me.columnDBLGP = MyBase.Columns("DBLGP")
            Me.columnDBLTAX = MyBase.Columns("DBLTAX")
            Me.columnDBLROUND = MyBase.Columns("DBLROUND")
            Me.columnDBLSSP = MyBase.Columns("DBLSSP")
            Me.columnDBLSMP = MyBase.Columns("DBLSMP")
            Me.columnDBLSMPRECLAIM = MyBase.Columns("DBLSMPRECLAIM")
            Me.columnDBLSLOAN = MyBase.Columns("DBLSLOAN")
            Me.columnDBLWFTC = MyBase.Columns("DBLWFTC")
            Me.columnDBLNICARS = MyBase.Columns("DBLNICARS")
            Me.columnDBLNIHOLIDAY = MyBase.Columns("DBLNIHOLIDAY")
            Me.columnstrBankSortCode = MyBase.Columns("strBankSortCode")
            Me.columnstrBankName = MyBase.Columns("strBankName")
            Me.columnstrBankBranch = MyBase.Columns("strBankBranch")
            Me.columnstrBankAccountNo = MyBase.Columns("strBankAccountNo")
            Me.columnstrBankAccountName = MyBase.Columns("strBankAccountName")
            Me.columnstrBSocRollNo = MyBase.Columns("strBSocRollNo")
            Me.columnstrBOBSAutopayNo = MyBase.Columns("strBOBSAutopayNo")
            Me.columnstrTitle = MyBase.Columns("strTitle")
            Me.columnstrPayFrequency = MyBase.Columns("strPayFrequency")
            Me.columnstrPayrollStatus = MyBase.Columns("strPayrollStatus")
            Me.columnstrPaymentMethod = MyBase.Columns("strPaymentMethod")
            Me.columnstrNICode = MyBase.Columns("strNICode")
            Me.columnstrDepartmentName = MyBase.Columns("strDepartmentName")
            Me.columnstrDivisionName = MyBase.Columns("strDivisionName")
            Me.columnstrLocationName = MyBase.Columns("strLocationName")
            Me.columnLNGTAXWM = MyBase.Columns("LNGTAXWM")
            Me.columnDBLNETPAY = MyBase.Columns("DBLNETPAY")
            Me.columndblP45GP = MyBase.Columns("dblP45GP")
            Me.columndblP45Tax = MyBase.Columns("dblP45Tax")
            Me.columnlngPKCompany = MyBase.Columns("lngPKCompany")
            Me.columnstrEmpName = MyBase.Columns("strEmpName")
            Me.columnstrEmpStaffNo = MyBase.Columns("strEmpStaffNo")
            Me.columndblMPEEMain = MyBase.Columns("dblMPEEMain")
            Me.columndblMPERMain = MyBase.Columns("dblMPERMain")
            Me.columnblnEmployeePercentageMain = MyBase.Columns("blnEmployeePercentageMain")
            Me.columnblnEmployerPercentageMain = MyBase.Columns("blnEmployerPercentageMain")
            Me.columnblnLimitsMain = MyBase.Columns("blnLimitsMain")
            Me.columnstrDescriptionMain = MyBase.Columns("strDescriptionMain")
            Me.columndblMPEEAdd = MyBase.Columns("dblMPEEAdd")
            Me.columndblMPERAdd = MyBase.Columns("dblMPERAdd")
            Me.columnblnEmployeePercentageAdd = MyBase.Columns("blnEmployeePercentageAdd")
            Me.columnblnEmployerPercentageAdd = MyBase.Columns("blnEmployerPercentageAdd")
            Me.columnstrDescriptionAdd = MyBase.Columns("strDescriptionAdd")
            Me.columnblnMainPensionAdd = MyBase.Columns("blnMainPensionAdd")
            Me.columnblnMainPensionMain = MyBase.Columns("blnMainPensionMain")
            Me.columnstrPensionFundNameAdd = MyBase.Columns("strPensionFundNameAdd")
            Me.columnstrPensionFundNameMain = MyBase.Columns("strPensionFundNameMain")
            Me.columnBLNEMPLOYERPAYSEENIREBATE = MyBase.Columns("BLNEMPLOYERPAYSEENIREBATE")
            Me.columndblEePercentMain = MyBase.Columns("dblEePercentMain")
            Me.columndblErPercentMain = MyBase.Columns("dblErPercentMain")
            Me.columndblEePercentAdd = MyBase.Columns("dblEePercentAdd")
            Me.columndblErPercentAdd = MyBase.Columns("dblErPercentAdd")
            Me.columnstrEmployeeSchemeRefMain = MyBase.Columns("strEmployeeSchemeRefMain")
            Me.columnstrEmployeeSchemeRefAdd = MyBase.Columns("strEmployeeSchemeRefAdd")
            Me.columnstrIRPRNumber = MyBase.Columns("strIRPRNumber")
            Me.columnDBLTAXGRS = MyBase.Columns("DBLTAXGRS")
            Me.columnCountOflngFKEmployee = MyBase.Columns("CountOflngFKEmployee")
            Me.columnstrTaxDistrict = MyBase.Columns("strTaxDistrict")
            Me.columnstrTaxCode = MyBase.Columns("strTaxCode")
            Me.columnblnCumPrevious = MyBase.Columns("blnCumPrevious")
            Me.columndtmDateLeft = MyBase.Columns("dtmDateLeft")
            Me.columnblnSloanPrevious = MyBase.Columns("blnSloanPrevious")
            Me.columndblP11Tax = MyBase.Columns("dblP11Tax")
            Me.columnstrTaxRef = MyBase.Columns("strTaxRef")
            Me.columnlngLastPayPeriod = MyBase.Columns("lngLastPayPeriod")
            Me.columnblnWeekly = MyBase.Columns("blnWeekly")
            Me.columnblnP6Details = MyBase.Columns("blnP6Details")
            Me.columnblnNoPayUntilApril = MyBase.Columns("blnNoPayUntilApril")
        End Sub
        
    End Class
    
End Class
