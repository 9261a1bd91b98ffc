Option Strict Off
Option Explicit On

Partial Public Class qryrReportSSRSSageSelfSealPayslip
    Inherits Global.System.Data.DataSet
    
    Partial Public Class qryReportSSRSSageSelfSealPayslipRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount2' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge2' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription2' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblDedAmount1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblDedAmount1' in table 'qryReportSSRSSageSelfSealPayslip' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblDedAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnAdminCharge1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'blnAdminCharge1' in table 'qryReportSSRSSageSelfSealPayslip' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnAdminCharge1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strDedDescription1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strDedDescription1' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strDedDescription1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblRemainingDeductions() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRemainingDeductionsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblRemainingDeductions' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblRemainingDeductionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPER2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPER2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPER2' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPER2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPEE2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPEE2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPEE2' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPEE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPensionFundName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPensionFundName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPensionFundName2' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPensionFundName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPER1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPER1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPER1' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPER1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPEE1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPEE1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPEE1' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPEE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPensionFundName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPensionFundName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPensionFundName1' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPensionFundName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strTitle' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property imgLogo() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.imgLogoColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'imgLogo' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.imgLogoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strMessage' in table 'qryReportSSRSSageSelfSealPayslip' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strMessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SUMOFDBLHOLIDAYTAKEN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SUMOFDBLHOLIDAYTAKENColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SUMOFDBLHOLIDAYTAKEN' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SUMOFDBLHOLIDAYTAKENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnShowHolidayPay() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowHolidayPayColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowHolidayPayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnShowPayMethod() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowPayMethodColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowPayMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property strPensionFundName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPensionFundName3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'strPensionFundName3' in table 'qryReportSSRSSageSelfSealPayslip"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.strPensionFundName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPEE3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPEE3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPEE3' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPEE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblMPER3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPER3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dblMPER3' in table 'qryReportSSRSSageSelfSealPayslip' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblMPER3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dblSharedPL() As Double
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblSharedPLColumn),Double)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.dblSharedPLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnShowHolidayCredits() As Boolean
            Get
                Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowHolidayCreditsColumn),Boolean)
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.blnShowHolidayCreditsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayPayCreditsAccruedThisPeriod() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblHolidayPayCreditsAccruedThisPeriodColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayPayCreditsAccruedThisPeriod' in table 'qryReportS"& _ 
                            "SRSSageSelfSealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblHolidayPayCreditsAccruedThisPeriodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblBFHolidayPayCreditsAccrued() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblBFHolidayPayCreditsAccruedColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblBFHolidayPayCreditsAccrued' in table 'qryReportSSRSSage"& _ 
                            "SelfSealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblBFHolidayPayCreditsAccruedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblBFHolidayPayCreditsTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblBFHolidayPayCreditsTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblBFHolidayPayCreditsTaken' in table 'qryReportSSRSSageSe"& _ 
                            "lfSealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblBFHolidayPayCreditsTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayPayCreditsTaken() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblHolidayPayCreditsTakenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayPayCreditsTaken' in table 'qryReportSSRSSageSelfS"& _ 
                            "ealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblHolidayPayCreditsTakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblBFHolCreditsAdjustment() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblBFHolCreditsAdjustmentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblBFHolCreditsAdjustment' in table 'qryReportSSRSSageSelfS"& _ 
                            "ealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblBFHolCreditsAdjustmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SumOfdblHolidayCreditsAdjustment() As Double
            Get
                Try 
                    Return CType(Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblHolidayCreditsAdjustmentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SumOfdblHolidayCreditsAdjustment' in table 'qryReportSSRSSageS"& _ 
                            "elfSealPayslip' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableqryReportSSRSSageSelfSealPayslip.SumOfdblHolidayCreditsAdjustmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsstrCompanyNameNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSSageSelfSealPayslip.strCompanyNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetstrCompanyNameNull()
            Me(Me.tableqryReportSSRSSageSelfSealPayslip.strCompanyNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsstrStaffNoNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSSageSelfSealPayslip.strStaffNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetstrStaffNoNull()
            Me(Me.tableqryReportSSRSSageSelfSealPayslip.strStaffNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsstrSurnameNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSSageSelfSealPayslip.strSurnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetstrSurnameNull()
            Me(Me.tableqryReportSSRSSageSelfSealPayslip.strSurnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsstrForenamesNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSSageSelfSealPayslip.strForenamesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetstrForenamesNull()
            Me(Me.tableqryReportSSRSSageSelfSealPayslip.strForenamesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsstrNINumberNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSSageSelfSealPayslip.strNINumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetstrNINumberNull()
            Me(Me.tableqryReportSSRSSageSelfSealPayslip.strNINumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IslngTaxWMNull() As Boolean
            Return Me.IsNull(Me.tableqryReportSSRSSageSelfSealPayslip.lngTaxWMColumn)
        End Function
        
    End Class
    
End Class
