Option Strict Off
Option Explicit On

Partial Public Class talmevik1213DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSSageSelfSealPayslipRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompanyEmailAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strCompanyEmailAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompanyEmailAddress' in table 'qryReportSSRSSageSelfSealPays"& _ 
                            "lip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strCompanyEmailAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmployeeEmailAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strEmployeeEmailAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmployeeEmailAddress' in table 'qryReportSSRSSageSelfSealP"& _ 
                            "ayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strEmployeeEmailAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strClientNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strClientNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'qryReportSSRSSageSelfSealPayslip' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strClientNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPostcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPostcode' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPostcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Expr1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.Expr1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Expr1' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.Expr1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompanyEmailPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strCompanyEmailPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompanyEmailPassword' in table 'qryReportSSRSSageSelfSea"& _ 
                            "lPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strCompanyEmailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmployeeEmailPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strEmployeeEmailPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmployeeEmailPassword' in table 'qryReportSSRSSageSelfSeal"& _ 
                            "Payslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strEmployeeEmailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnFinalPayment() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnFinalPaymentColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnFinalPaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayslipMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPayslipMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayslipMessage' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPayslipMessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSubcontractorVerificationNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strSubcontractorVerificationNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSubcontractorVerificationNumber' in table 'qryReportSSRSSag"& _ 
                            "eSelfSealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strSubcontractorVerificationNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSubContractorUTR() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblSubContractorUTRColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSubContractorUTR' in table 'qryReportSSRSSageSelfSealPaysli"& _ 
                            "p' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblSubContractorUTRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSubcontractor() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnSubcontractorColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnSubcontractorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKEmployee() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.lngPKEmployeeColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.lngPKEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIER() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNIERColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIER' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNIERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPayWM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.lngPayWMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.lngPayWMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIEE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SUMOFDBLNIEEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIEE' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SUMOFDBLNIEEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLNIEEREBATE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SUMOFDBLNIEEREBATEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLNIEEREBATE' in table 'qryReportSSRSSageSelfSealPaysli"& _ 
                            "p' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SUMOFDBLNIEEREBATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnShowERNI() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowERNIColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowERNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblOSPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblOSPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblOSPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblASPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblASPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblASPP' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblASPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmailPayslipToEmp() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnEmailPayslipToEmpColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnEmailPayslipToEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress1' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress2' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress3' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress4' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strAddress4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmpPostcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strEmpPostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmpPostcode' in table 'qryReportSSRSSageSelfSealPayslip' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strEmpPostcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strShortCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strShortCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strShortCode' in table 'qryReportSSRSSageSelfSealPayslip' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strShortCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRemainingAdditions() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRemainingAdditionsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRemainingAdditions' in table 'qryReportSSRSSageSelfSealPa"& _ 
                            "yslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRemainingAdditionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription1' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours1' in table 'qryReportSSRSSageSelfSealPayslip' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate1' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount1' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription2' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours2' in table 'qryReportSSRSSageSelfSealPayslip' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount15() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount15Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount15' in table 'qryReportSSRSSageSelfSealPayslip' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate15() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate15Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate15' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate15Column) = value
            End Set
        End Property
        
    End Class
    
End Class
