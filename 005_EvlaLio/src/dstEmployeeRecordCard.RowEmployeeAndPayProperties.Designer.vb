Option Strict Off
Option Explicit On

Partial Public Class dstEmployeeRecordCard
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportEmployeeRecordCardRow
        Inherits Global.System.Data.DataRow
        
        Private tableqryReportEmployeeRecordCard As qryReportEmployeeRecordCardDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableqryReportEmployeeRecordCard = CType(Me.Table,qryReportEmployeeRecordCardDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKEmployee() As Integer
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.lngPKEmployeeColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.lngPKEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCompanyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strCompanyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strCompanyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strStaffNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strStaffNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strStaffNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strSurname() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strSurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strSurname' in table 'qryReportEmployeeRecordCard' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strSurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strForenames() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strForenamesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strForenames' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strForenamesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngGender() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.lngGenderColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngGender' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.lngGenderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress1' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strAddress1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strAddress2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress2' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strAddress2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strAddress3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress3' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strAddress3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strAddress4() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strAddress4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strAddress4' in table 'qryReportEmployeeRecordCard' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strAddress4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPostcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strPostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPostcode' in table 'qryReportEmployeeRecordCard' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strPostcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngMaritalStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.lngMaritalStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'qryReportEmployeeRecordCard' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.lngMaritalStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmDOB() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dtmDOBColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dtmDOBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmJoinDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dtmJoinDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'qryReportEmployeeRecordCard' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dtmJoinDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmLeaveDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dtmLeaveDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dtmLeaveDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnDirector() As Boolean
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnDirectorColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnDirectorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmDirectorDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dtmDirectorDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dtmDirectorDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCurTaxCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strCurTaxCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCurTaxCode' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strCurTaxCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnCumulativeTaxBasis() As Boolean
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnCumulativeTaxBasisColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnCumulativeTaxBasisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strNINumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.strNINumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strNINumber' in table 'qryReportEmployeeRecordCard' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.strNINumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblPayRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblPayRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'qryReportEmployeeRecordCard' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblPayRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSalaried() As Boolean
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnSalariedColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnSalariedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblStdHours() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblStdHoursColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'qryReportEmployeeRecordCard' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblStdHoursColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmPayDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dtmPayDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'qryReportEmployeeRecordCard' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dtmPayDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnPayOvertime() As Boolean
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnPayOvertimeColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnPayOvertimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnSSPAllowed() As Boolean
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnSSPAllowedColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnSSPAllowedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmSSPStartDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dtmSSPStartDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmSSPStartDate' in table 'qryReportEmployeeRecordCard' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dtmSSPStartDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngSSPQualifyingDays() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.lngSSPQualifyingDaysColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngSSPQualifyingDays' in table 'qryReportEmployeeRecordCard' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.lngSSPQualifyingDaysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblHolsAllowance() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblHolsAllowanceColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblHolsAllowance' in table 'qryReportEmployeeRecordCard' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblHolsAllowanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblHolsTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.dblHolsTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblHolsTaken' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.dblHolsTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnStudentLoan() As Boolean
            Get
                Return CType(Me(Me.tableqryReportEmployeeRecordCard.blnStudentLoanColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.blnStudentLoanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLGP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLGPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLGP' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLGPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLTAX() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLTAXColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLTAX' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLTAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLROUND() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLROUNDColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLROUND' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLROUNDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLSSP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLSSPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLSSP' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLSSPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLSMP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLSMPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLSMP' in table 'qryReportEmployeeRecordCard' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLSMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLSMPRECLAIM() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportEmployeeRecordCard.DBLSMPRECLAIMColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLSMPRECLAIM' in table 'qryReportEmployeeRecordCard' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportEmployeeRecordCard.DBLSMPRECLAIMColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
