Option Strict Off
Option Explicit On

Partial Public Class qryrReportSSRSSageSelfSealPayslip
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSSageSelfSealPayslipRow
        Inherits Global.System.Data.DataRow
        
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours15() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours15Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours15' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription15() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription15' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount14() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount14Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount14' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate14() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate14Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate14' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours14() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours14Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours14' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription14() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription14' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount13() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount13Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount13' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate13() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate13Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate13' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours13() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours13Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours13' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription13() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription13' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount12() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount12Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount12' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate12() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate12Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate12' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours12() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours12Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours12' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription12() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription12' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount11() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount11Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount11' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate11() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate11Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate11' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours11() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours11Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours11' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription11() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription11' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount10() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount10Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount10' in table 'qryReportSSRSSageSelfSealPayslip' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate10() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate10Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate10' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours10() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours10Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours10' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription10() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription10' in table 'qryReportSSRSSageSelfSealPayslip'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount9() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount9Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount9' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate9() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate9Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate9' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours9() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours9Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours9' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription9() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription9' in table 'qryReportSSRSSageSelfSealPayslip' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount8() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount8Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount8' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate8() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate8Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate8' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours8() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours8Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours8' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescription8() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescription8' in table 'qryReportSSRSSageSelfSealPayslip' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDescription8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblAmount7() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount7Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblAmount7' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblAmount7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRate7() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate7Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRate7' in table 'qryReportSSRSSageSelfSealPayslip' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRate7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNoHours7() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours7Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNoHours7' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblNoHours7Column) = value
            End Set
        End Property
        
    End Class
    
End Class
