Option Strict Off
Option Explicit On

Partial Public Class qryReportSSRSQuarterlyTaxReport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSQuarterlyTaxReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIEEREBATE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIEEREBATEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIEEREBATE' in table 'qryReportSSRSQuarterlyTaxReport' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIEEREBATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnShowERNI() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnShowERNIColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnShowERNI' in table 'qryReportSSRSQuarterlyTaxReport' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnShowERNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblOSPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOSPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOSPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblASPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblASPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblASPP' in table 'qryReportSSRSQuarterlyTaxReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblASPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmailPayslipToEmp() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnEmailPayslipToEmpColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnEmailPayslipToEmp' in table 'qryReportSSRSQuarterlyTaxRepo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnEmailPayslipToEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLBFNIER() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIERColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLBFNIER' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIERREFUND() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIERREFUNDColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIERREFUND' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIERREFUNDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLBFNIERREBATE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIERREBATEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLBFNIERREBATE' in table 'qryReportSSRSQuarterlyTaxRepo"& _ 
                            "rt' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIERREBATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIERREBATE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIERREBATEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIERREBATE' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIERREBATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLBFNIERREFUND() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIERREFUNDColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLBFNIERREFUND' in table 'qryReportSSRSQuarterlyTaxRepor"& _ 
                            "t' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLBFNIERREFUNDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIER() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIERColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIER' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.SUMOFDBLNIERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngMonthNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngMonthNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngMonthNumber' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngMonthNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSSPRecovery() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSSPRecoveryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSSPRecovery' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSSPRecoveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSMPRecovery() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSMPRecoveryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSMPRecovery' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSMPRecoveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSMPNIComp() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSMPNICompColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSMPNIComp' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSMPNICompColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSPPRecovery() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSPPRecoveryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSPPRecovery' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSPPRecoveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSPPNIComp() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSPPNICompColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSPPNIComp' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSPPNICompColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSAPRecovery() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSAPRecoveryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSAPRecovery' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSAPRecoveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSAPNIComp() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSAPNICompColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSAPNIComp' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblSAPNICompColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblCalculatedIRReturns() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblCalculatedIRReturnsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblCalculatedIRReturns' in table 'qryReportSSRSQuarterlyTaxRe"& _ 
                            "port' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblCalculatedIRReturnsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblASPPCompensation() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblASPPCompensationColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblASPPCompensation' in table 'qryReportSSRSQuarterlyTaxRepor"& _ 
                            "t' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblASPPCompensationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblASPPRecovery() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblASPPRecoveryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblASPPRecovery' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblASPPRecoveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblOSPPCompensation() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOSPPCompensationColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblOSPPCompensation' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOSPPCompensationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblOSPPRecovery() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOSPPRecoveryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblOSPPRecovery' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblOSPPRecoveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblIRPayments() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblIRPaymentsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblIRPayments' in table 'qryReportSSRSQuarterlyTaxReport' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.dblIRPaymentsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngFKCompany() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngFKCompanyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'qryReportSSRSQuarterlyTaxReport' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngFKCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Expr2() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.Expr2Column),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.Expr2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngEoyTotalsMonth() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngEoyTotalsMonthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngEoyTotalsMonth' in table 'qryReportSSRSQuarterlyTaxReport' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.lngEoyTotalsMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSignature() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strSignatureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSignature' in table 'qryReportSSRSQuarterlyTaxReport' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strSignatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnPayDirect() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnPayDirectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnPayDirect' in table 'qryReportSSRSQuarterlyTaxReport' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.blnPayDirectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strQuartRptModified() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strQuartRptModifiedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strQuartRptModified' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strQuartRptModifiedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strQuarterlyRptText() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strQuarterlyRptTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strQuarterlyRptText' in table 'qryReportSSRSQuarterlyTaxReport"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strQuarterlyRptTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strWorkTimes() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSQuarterlyTaxReport.strWorkTimesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strWorkTimes' in table 'qryReportSSRSQuarterlyTaxReport' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSQuarterlyTaxReport.strWorkTimesColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
