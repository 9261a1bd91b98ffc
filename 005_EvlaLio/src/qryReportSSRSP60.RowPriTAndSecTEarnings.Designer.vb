Option Strict Off
Option Explicit On

Partial Public Class qryReportSSRSP60
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSP60Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFASPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFASPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFASPP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFASPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblOSPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblOSPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblOSPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoUAPEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoPriTEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoSecTearn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoUAPEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoPriTEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn3' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoSecTearn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoUAPEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoPriTEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn2' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoSecTearn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoUAPEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoUAPEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoPriTEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn1' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoPriTEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoSecTearn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoSecTearn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoUAPEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoSecTEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn4' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoPriTearn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoUAPEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoSecTEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn3' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoPriTearn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoUAPEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoSecTEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn2' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoPriTearn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecTtoUAPEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecTtoUAPEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPriTtoSecTEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn1' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblPriTtoSecTEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblLELtoPriTearn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblLELtoPriTearn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSTgreaterthanPT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.blnSTgreaterthanPTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnSTgreaterthanPT' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.blnSTgreaterthanPTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSinglePDF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.blnSinglePDFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnSinglePDF' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.blnSinglePDFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmailPayslipToEmp() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.blnEmailPayslipToEmpColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.blnEmailPayslipToEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblBFShPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblBFShPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblBFShPP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblBFShPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSharedPL() As Double
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.dblSharedPLColumn),Double)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSharedPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecT2UEL1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecT2UEL1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecT2UEL1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecT2UEL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecT2UEL2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecT2UEL2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecT2UEL2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecT2UEL2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecT2UEL3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecT2UEL3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecT2UEL3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecT2UEL3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSecT2UEL4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSecT2UEL4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSecT2UEL4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSecT2UEL4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsstrCompanyNameNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSP60.strCompanyNameColumn)
        End Function
        
    End Class
    
End Class
