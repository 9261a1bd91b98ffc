Option Strict Off
Option Explicit On

Partial Public Class qryrReportSSRSSageSelfSealPayslip
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSSageSelfSealPayslipRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription7() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription7' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount6() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount6Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount6' in table 'qryReportSSRSSageSelfSealPayslip' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate6() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate6Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate6' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours6() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours6Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours6' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription6() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription6' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount5' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate5' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours5' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription5() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription5' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount4' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate4' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours4' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription4' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount3' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate3' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours3' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription3' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount2' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate2' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount7() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount7Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount7' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge7() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge7Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge7' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription7() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription7' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount6() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount6Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount6' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge6() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge6Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge6' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription6() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription6' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount5' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge5() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge5Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge5' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription5() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription5' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount4' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge4() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge4Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge4' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription4' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount3' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge3() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge3Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge3' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription3' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
