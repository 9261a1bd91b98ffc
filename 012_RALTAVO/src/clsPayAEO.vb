' Holds one record of amounts, dates and a reason for clsPayAEOs, whose Add creates it with New,
' stores it in its Collection and returns it for the caller to fill through the setters. Every
' property only copies its value into or out of a private field, with no checks, rounding or
' cross-field rules, so callers decide which combinations are valid. With Option Strict Off, a
' setter also takes values VB converts at run time, such as the string "12.5" for a Double, while
' a non-numeric string raises InvalidCastException.
Option Strict Off
Option Explicit On


''' <summary>
''' COM clients create this class by the ProgId string in the attribute rather than by the .NET
''' class name, so renaming the class does not change how COM finds it.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPayAEO")> Public Class clsPayAEO
	
	'----------------------------------------------------------------------
	'Module	: clsPayAEO
	'
	'Description	: Records EEO payments for employees
	'----------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayAEO"
	
	'Defaults
	Private mlngPKPayAEO As Long
	''' <summary>
	''' Long fields are 64-bit in VB.NET and start at 0 until set; no setter rejects 0 or negative
	''' values.
	''' </summary>
	Private mlngFKPay As Long
	Private mlngFKLUAEO As Long
	
	'Holds the employee's eeo account Key
	Private mlngFKEmployeeAEO As Long
	''' <summary>
	''' The amount fields are independent Doubles starting at 0; none is derived from another, so
	''' setting AdminCharge leaves Amount and CFPERAmount unchanged.
	''' </summary>
	Private mdblAmount As Double
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	Private mdblAdminCharge As Double
	Private mdblCFDeficitAmount As Double
	Private mdblCFPERAmount As Double
	''' <summary>
	''' Reason starts as Nothing until a value is assigned.
	''' </summary>
	Private mstrReason As String
	''' <summary>
	''' Unset dates hold Date.MinValue, and EndDate is never checked against StartDate.
	''' </summary>
	Private mdtmStartDate As Date
	Private mdtmEndDate As Date
	
	'-----------------------------------------------------------------------
	'Release History
	'
	'Base is 0114668_19.128.0.0, seq 0117170
	'
	'2003-06-23			CL-0136114
	' 	  Add administrative charge (percentage of PER).
	'
	'-----------------------------------------------------------------------
	
	Public Property PKPayAEO() As Long
		Get
			PKPayAEO = mlngPKPayAEO
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPKPayAEO = lngNewValue
		End Set
	End Property
	
	Public Property FKPay() As Long
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKPay = lngNewValue
		End Set
	End Property
	
	Public Property FKLUAEO() As Long
		Get
			FKLUAEO = mlngFKLUAEO
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKLUAEO = lngNewValue
		End Set
	End Property
	
	Public Property FKEmployeeAEO() As Long
		Get
			FKEmployeeAEO = mlngFKEmployeeAEO
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKEmployeeAEO = lngNewValue
		End Set
	End Property
	
	Public Property Amount() As Double
		Get
			Amount = mdblAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblAmount = dblNewValue
		End Set
	End Property
	
	Public Property BFLoanAmount() As Double
		Get
			BFLoanAmount = mdblBFLoanAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblBFLoanAmount = dblNewValue
		End Set
	End Property
	
	Public Property BFLoanDeduction() As Double
		Get
			BFLoanDeduction = mdblBFLoanDeduction
		End Get
		Set(ByVal dblNewValue As Double)
			mdblBFLoanDeduction = dblNewValue
		End Set
	End Property
	
	Public Property AdminCharge() As Double
		Get
			AdminCharge = mdblAdminCharge
		End Get
		Set(ByVal dblNewValue As Double)
			mdblAdminCharge = dblNewValue
		End Set
	End Property
	
	Public Property CFDeficitAmount() As Double
		Get
			CFDeficitAmount = mdblCFDeficitAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblCFDeficitAmount = dblNewValue
		End Set
	End Property
	
	Public Property CFPERAmount() As Double
		Get
			CFPERAmount = mdblCFPERAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblCFPERAmount = dblNewValue
		End Set
	End Property
	
	Public Property Reason() As String
		Get
			Reason = mstrReason
		End Get
		Set(ByVal strNewValue As String)
			mstrReason = strNewValue
		End Set
	End Property
	
	Public Property StartDate() As Date
		Get
			StartDate = mdtmStartDate
		End Get
		Set(ByVal dtmNewValue As Date)
			mdtmStartDate = dtmNewValue
		End Set
	End Property
	
	Public Property EndDate() As Date
		Get
			EndDate = mdtmEndDate
		End Get
		Set(ByVal dtmNewValue As Date)
			mdtmEndDate = dtmNewValue
		End Set
	End Property
End Class
