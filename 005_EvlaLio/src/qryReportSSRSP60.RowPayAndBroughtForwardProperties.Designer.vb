Partial Public Class qryReportSSRSP60
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSP60Row
        Inherits Global.System.Data.DataRow
        
        Private tableqryReportSSRSP60 As qryReportSSRSP60DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblP45GP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblP45GPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblP45GPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblP45Tax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblP45TaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblP45TaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblTax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblTaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblTax' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSLoanDedn() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSLoanDednColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSLoanDedn' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSLoanDednColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strCurTaxCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strCurTaxCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strCurTaxCode' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strCurTaxCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngTaxWM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngTaxWMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngTaxWMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmJoinDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dtmJoinDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dtmJoinDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtmLeaveDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dtmLeaveDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dtmLeaveDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIEeRebate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblNIEeRebateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblNIEeRebateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblNIErRebate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblNIErRebateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblNIErRebateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKPay() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngPKPayColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngPKPayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngFKLUNICode() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngFKLUNICodeColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngFKLUNICodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKCompany() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngPKCompanyColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngPKCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKLUTaxYear() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngPKLUTaxYearColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngPKLUTaxYearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPKEmployee() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngPKEmployeeColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngPKEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblGrossPay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblGrossPayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblGrossPay' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblGrossPayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblTaxCredits() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblTaxCreditsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblTaxCredits' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblTaxCreditsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblTaxGrs() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblTaxGrsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblTaxGrs' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblTaxGrsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayFrequency() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strPayFrequencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strPayFrequencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnCumulativeTaxBasis() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.blnCumulativeTaxBasisColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.blnCumulativeTaxBasisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPayrollStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strPayrollStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strPayrollStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngPayStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.lngPayStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lngPayStatus' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngPayStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSPP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSAP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.dblSAPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblSAP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.dblSAPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STREMPNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.STREMPNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STREMPNAME' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.STREMPNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property STREMPSTAFFNO() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.STREMPSTAFFNOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'STREMPSTAFFNO' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.STREMPSTAFFNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngFKDivision() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngFKDivisionColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngFKDivisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngFKDepartment() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngFKDepartmentColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngFKDepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lngFKLocation() As Integer
            Get
                Return CType(Me(Me.tableqryReportSSRSP60.lngFKLocationColumn),Integer)
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.lngFKLocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFGP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFGPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFGP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFGPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFTAX() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFTAXColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFTAX' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFTAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFSSP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFSSPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFSSP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFSSPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFSMP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFSMPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFSMP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFSMPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFWFTC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFWFTCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFWFTC' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFWFTCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFSLOAN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFSLOANColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFSLOAN' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFSLOANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFSAP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFSAPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFSAP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFSAPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DBLBFSPP() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.DBLBFSPPColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DBLBFSPP' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.DBLBFSPPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strShortCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strShortCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strShortCode' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strShortCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDepartmentName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strDepartmentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDepartmentName' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strDepartmentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDivisionName() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSP60.strDivisionNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDivisionName' in table 'qryReportSSRSP60' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSP60.strDivisionNameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
