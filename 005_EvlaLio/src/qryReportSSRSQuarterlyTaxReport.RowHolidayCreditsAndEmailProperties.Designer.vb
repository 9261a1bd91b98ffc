Option Strict Off
Option Explicit On

Partial Public Class qryReportSSRSQuarterlyTaxReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSQuarterlyTaxReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblBFHolidayPayCreditsTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblBFHolidayPayCreditsTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblBFHolidayPayCreditsTaken' in table 'qryReportSSRSQuarter"& _ 
                            "lyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblBFHolidayPayCreditsTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayPayCreditsAccruedThisPeriod() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayPayCreditsAccruedThisPeriodColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayPayCreditsAccruedThisPeriod' in table 'qryReportSS"& _ 
                            "RSQuarterlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayPayCreditsAccruedThisPeriodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblHolAllowance() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblHolAllowanceColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblHolAllowance' in table 'qryReportSSRSQuarterlyTaxReport' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblHolAllowanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblBFHolidayPayCreditsAccrued() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblBFHolidayPayCreditsAccruedColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblBFHolidayPayCreditsAccrued' in table 'qryReportSSRSQuarter"& _ 
                            "lyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblBFHolidayPayCreditsAccruedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblCFHolsTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblCFHolsTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblCFHolsTaken' in table 'qryReportSSRSQuarterlyTaxReport' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblCFHolsTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayTaken' in table 'qryReportSSRSQuarterlyTaxRepo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayPayCreditsTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayPayCreditsTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayPayCreditsTaken' in table 'qryReportSSRSQuarter"& _ 
                            "lyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayPayCreditsTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLBFNIEEREBATE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIEEREBATEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLBFNIEEREBATE' in table 'qryReportSSRSQuarterlyTaxReport'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIEEREBATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIEEREFUND() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIEEREFUNDColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIEEREFUND' in table 'qryReportSSRSQuarterlyTaxReport'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIEEREFUNDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLBFNIEEREFUND() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIEEREFUNDColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLBFNIEEREFUND' in table 'qryReportSSRSQuarterlyTaxRepor"& _ 
                            "t' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIEEREFUNDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSinglePayslipPerPage() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnSinglePayslipPerPageColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnSinglePayslipPerPage' in table 'qryReportSSRSQuarterlyTaxRep"& _ 
                            "ort' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnSinglePayslipPerPageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLBFNIEARNINGS() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIEARNINGSColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLBFNIEARNINGS' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIEARNINGSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayCreditsAdjustment() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayCreditsAdjustmentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayCreditsAdjustment' in table 'qryReportSSRSQuarter"& _ 
                            "lyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblHolidayCreditsAdjustmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblBFHolCreditsAdjustment() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblBFHolCreditsAdjustmentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblBFHolCreditsAdjustment' in table 'qryReportSSRSQuarterl"& _ 
                            "yTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SumOfdblBFHolCreditsAdjustmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblBFTaxGrs() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFTaxGrsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblBFTaxGrs' in table 'qryReportSSRSQuarterlyTaxReport' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblBFTaxGrsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmployeePayAdvice() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnEmployeePayAdviceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnEmployeePayAdvice' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnEmployeePayAdviceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompanyEmailAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strCompanyEmailAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompanyEmailAddress' in table 'qryReportSSRSQuarterlyTaxRepo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strCompanyEmailAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmployeeEmailAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmployeeEmailAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmployeeEmailAddress' in table 'qryReportSSRSQuarterlyTaxRep"& _ 
                            "ort' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmployeeEmailAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strClientNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strClientNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strClientNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPostcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPostcode' in table 'qryReportSSRSQuarterlyTaxReport' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPostcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Expr1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.Expr1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Expr1' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.Expr1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompanyEmailPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strCompanyEmailPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompanyEmailPassword' in table 'qryReportSSRSQuarterlyTaxRe"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strCompanyEmailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmployeeEmailPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmployeeEmailPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmployeeEmailPassword' in table 'qryReportSSRSQuarterlyTaxRe"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strEmployeeEmailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnFinalPayment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnFinalPaymentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnFinalPayment' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnFinalPaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayslipMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPayslipMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayslipMessage' in table 'qryReportSSRSQuarterlyTaxReport' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strPayslipMessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSubcontractorVerificationNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strSubcontractorVerificationNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSubcontractorVerificationNumber' in table 'qryReportSSRSQuart"& _ 
                            "erlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strSubcontractorVerificationNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSubContractorUTR() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSubContractorUTRColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSubContractorUTR' in table 'qryReportSSRSQuarterlyTaxReport'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSubContractorUTRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSubcontractor() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnSubcontractorColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnSubcontractor' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnSubcontractorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKEmployee() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPKEmployeeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPKEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIER() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIERColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIER' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblNIERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPayWM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPayWMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngPayWMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIEE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIEEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIEE' in table 'qryReportSSRSQuarterlyTaxReport' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIEEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
