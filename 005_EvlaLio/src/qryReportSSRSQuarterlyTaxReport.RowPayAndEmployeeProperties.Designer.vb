Option Strict Off
Option Explicit On

Partial Public Class qryReportSSRSQuarterlyTaxReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSQuarterlyTaxReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableqryReportSSRSQuarterlyTaxReport As qryReportSSRSQuarterlyTaxReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblTaxGrs() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblTaxGrsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblTaxGrs' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblTaxGrsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIEE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIEEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIEE' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIEEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblTax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblTaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblTax' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSSP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSSPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSSP' in table 'qryReportSSRSQuarterlyTaxReport' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSSPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSMP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSMPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSMP' in table 'qryReportSSRSQuarterlyTaxReport' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblBFRound() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFRoundColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblBFRound' in table 'qryReportSSRSQuarterlyTaxReport' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFRoundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblCFRound() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblCFRoundColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblCFRound' in table 'qryReportSSRSQuarterlyTaxReport' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblCFRoundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNetPay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNetPayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNetPay' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNetPayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPayStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPayStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngPayStatus' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPayStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblTaxCredits() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblTaxCreditsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'qryReportSSRSQuarterlyTaxReport' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblTaxCreditsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayFrequency() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPayFrequencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'qryReportSSRSQuarterlyTaxReport'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPayFrequencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNICode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strNICodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNICode' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strNICodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPaymentMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPaymentMethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPaymentMethod' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPaymentMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIEeRebate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIEeRebateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'qryReportSSRSQuarterlyTaxReport' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIEeRebateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayrollStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPayrollStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'qryReportSSRSQuarterlyTaxReport' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPayrollStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIEeRefund() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIEeRefundColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIEeRefund' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIEeRefundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblGrossPay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblGrossPayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblGrossPay' in table 'qryReportSSRSQuarterlyTaxReport' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblGrossPayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPensionDeductions() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblPensionDeductionsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPensionDeductions' in table 'qryReportSSRSQuarterlyTaxRe"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblPensionDeductionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblOtherDeductions() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOtherDeductionsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblOtherDeductions' in table 'qryReportSSRSQuarterlyTaxRepor"& _ 
                            "t' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOtherDeductionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnForenamesOnPayslip() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnForenamesOnPayslipColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnForenamesOnPayslip' in table 'qryReportSSRSQuarterlyTaxRe"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnForenamesOnPayslipColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblBFNIEarnings() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFNIEarningsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblBFNIEarnings' in table 'qryReportSSRSQuarterlyTaxReport' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFNIEarningsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property expSumOfdblNIEarnings() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.expSumOfdblNIEarningsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'expSumOfdblNIEarnings' in table 'qryReportSSRSQuarterlyTaxRe"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.expSumOfdblNIEarningsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSAP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSAPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSAP' in table 'qryReportSSRSQuarterlyTaxReport' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSAPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDivisionName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strDivisionNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDivisionName' in table 'qryReportSSRSQuarterlyTaxReport' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strDivisionNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strLocationName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strLocationNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strLocationName' in table 'qryReportSSRSQuarterlyTaxReport'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strLocationNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDepartmentName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strDepartmentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDepartmentName' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strDepartmentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKCompany() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPKCompanyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPKCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmpStaffNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmpStaffNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmpStaffNo' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmpStaffNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmpName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmpNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmpName' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmpNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSalutation() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strSalutationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSalutation' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strSalutationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblHolidayTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblHolidayTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblHolidayTaken' in table 'qryReportSSRSQuarterlyTaxReport' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblHolidayTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblBFHolidayTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFHolidayTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblBFHolidayTaken' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFHolidayTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnHolidayHours() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnHolidayHoursColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'qryReportSSRSQuarterlyTaxReport' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnHolidayHoursColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
