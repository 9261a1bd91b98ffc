Partial Public Class qryReportSSRSP60
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSP60Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblLEL2ETEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUP2LELEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNICode3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strNICode3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNICode3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strNICode3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngECONSCONSelection2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngECONSCONSelection2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngECONSCONSelection2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngECONSCONSelection2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMPSuffix2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMP2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMP2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMP2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMP2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRefund2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRefund2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund2' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRebate2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate2' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRebate2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate2' in table 'qryReportSSRSP60' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIER2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEE2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUAP2UELEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn2' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblET2UAPEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn2' in table 'qryReportSSRSP60' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblLEL2ETEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn2' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUP2LELEarn2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn2' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNICode2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strNICode2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNICode2' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strNICode2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngECONSCONSelection1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngECONSCONSelection1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngECONSCONSelection1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngECONSCONSelection1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMPSuffix1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMP1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMP1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMP1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMP1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRefund1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRefund1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRebate1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRebate1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIER1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEE1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUAP2UELEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn1' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblET2UAPEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblLEL2ETEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strCompEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompEmail' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strCompEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompanyEmailPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strCompanyEmailPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompanyEmailPassword' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strCompanyEmailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmpEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strEmpEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmpEmail' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strEmpEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmployeeEmailPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strEmployeeEmailPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmployeeEmailPassword' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strEmployeeEmailPasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFOSPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFOSPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFOSPP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFOSPPColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
