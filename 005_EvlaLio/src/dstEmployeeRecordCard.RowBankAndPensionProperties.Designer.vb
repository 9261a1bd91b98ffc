Option Strict Off
Option Explicit On

Partial Public Class dstEmployeeRecordCard
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportEmployeeRecordCardRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLSLOAN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLSLOANColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLSLOAN' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLSLOANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLWFTC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLWFTCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLWFTC' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLWFTCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLNICARS() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLNICARSColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLNICARS' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLNICARSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLNIHOLIDAY() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLNIHOLIDAYColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLNIHOLIDAY' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLNIHOLIDAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBankSortCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBankSortCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBankSortCode' in table 'qryReportEmployeeRecordCard' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBankSortCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBankName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBankNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBankName' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBankBranch() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBankBranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBankBranch' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBankBranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBankAccountNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBankAccountNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBankAccountNo' in table 'qryReportEmployeeRecordCard' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBankAccountNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBankAccountName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBankAccountNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBankAccountName' in table 'qryReportEmployeeRecordCard' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBankAccountNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBSocRollNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBSocRollNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBSocRollNo' in table 'qryReportEmployeeRecordCard' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBSocRollNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strBOBSAutopayNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strBOBSAutopayNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strBOBSAutopayNo' in table 'qryReportEmployeeRecordCard' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strBOBSAutopayNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strTitle' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayFrequency() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strPayFrequencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strPayFrequencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayrollStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strPayrollStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strPayrollStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPaymentMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strPaymentMethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPaymentMethod' in table 'qryReportEmployeeRecordCard' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strPaymentMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNICode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strNICodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNICode' in table 'qryReportEmployeeRecordCard' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strNICodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDepartmentName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strDepartmentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDepartmentName' in table 'qryReportEmployeeRecordCard' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strDepartmentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDivisionName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strDivisionNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDivisionName' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strDivisionNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strLocationName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strLocationNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strLocationName' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strLocationNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LNGTAXWM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.LNGTAXWMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LNGTAXWM' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.LNGTAXWMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLNETPAY() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLNETPAYColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLNETPAY' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLNETPAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblP45GP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblP45GPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblP45GPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblP45Tax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblP45TaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblP45TaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKCompany() As Integer
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.lngPKCompanyColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.lngPKCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmpName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strEmpNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmpName' in table 'qryReportEmployeeRecordCard' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strEmpNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strEmpStaffNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strEmpStaffNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strEmpStaffNo' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strEmpStaffNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPEEMain() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblMPEEMainColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPEEMain' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblMPEEMainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPERMain() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblMPERMainColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPERMain' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblMPERMainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmployeePercentageMain() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnEmployeePercentageMainColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnEmployeePercentageMain' in table 'qryReportEmployeeRecordCa"& _ 
                            "rd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnEmployeePercentageMainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmployerPercentageMain() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnEmployerPercentageMainColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnEmployerPercentageMain' in table 'qryReportEmployeeRecordCa"& _ 
                            "rd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnEmployerPercentageMainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnLimitsMain() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnLimitsMainColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnLimitsMain' in table 'qryReportEmployeeRecordCard' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnLimitsMainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDescriptionMain() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strDescriptionMainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDescriptionMain' in table 'qryReportEmployeeRecordCard' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strDescriptionMainColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPEEAdd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblMPEEAddColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPEEAdd' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblMPEEAddColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPERAdd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblMPERAddColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPERAdd' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblMPERAddColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnEmployeePercentageAdd() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnEmployeePercentageAddColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnEmployeePercentageAdd' in table 'qryReportEmployeeRecordCa"& _ 
                            "rd' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnEmployeePercentageAddColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
