Option Strict Off
Option Explicit On

Partial Public Class qryReportSSRSP60
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSP60Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strLocationName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strLocationNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strLocationName' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strLocationNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngLastPayStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngLastPayStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngLastPayStatus' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngLastPayStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strTitle' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnP38Sdeclaration() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.blnP38SdeclarationColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.blnP38SdeclarationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strTaxCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strTaxCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strTaxCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strClientNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strClientNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strClientNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngFKUser() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngFKUserColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngFKUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnQPayMode() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.blnQPayModeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.blnQPayModeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNICode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strNICode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNICode1' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strNICode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUP2LELEarn1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn1' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngECONSCONSelection4() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngECONSCONSelection4Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngECONSCONSelection4' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngECONSCONSelection4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMPSuffix4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMP4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMP4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMP4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMP4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRefund4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund4' in table 'qryReportSSRSP60' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRefund4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund4' in table 'qryReportSSRSP60' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRebate4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate4' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRebate4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate4' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIER4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEE4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUAP2UELEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn4' in table 'qryReportSSRSP60' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblET2UAPEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn4' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblLEL2ETEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn4' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblLEL2ETEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUP2LELEarn4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn4' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUP2LELEarn4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNICode4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strNICode4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNICode4' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strNICode4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngECONSCONSelection3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngECONSCONSelection3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngECONSCONSelection3' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngECONSCONSelection3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMPSuffix3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMPSuffix3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSCONCOMP3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strSCONCOMP3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSCONCOMP3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strSCONCOMP3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRefund3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund3' in table 'qryReportSSRSP60' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRefund3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRefund3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund3' in table 'qryReportSSRSP60' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRefund3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIErRebate3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate3' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIErRebate3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEeRebate3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate3' in table 'qryReportSSRSP60' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEeRebate3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIER3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIER3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblNIEE3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE3' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblNIEE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblUAP2UELEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn3' in table 'qryReportSSRSP60' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblUAP2UELEarn3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSumOfdblET2UAPEarn3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn3' in table 'qryReportSSRSP60' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSumOfdblET2UAPEarn3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
