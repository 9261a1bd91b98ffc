' Stores two keys and four amounts, each behind a property that returns exactly what was last
' assigned, with no checks and no links between fields. The ProgId attribute gives COM clients the
' name to create the class by, and Option Strict Off lets callers assign other types with runtime
' conversion.
Option Strict Off
Option Explicit On
''' <summary>
''' Year-end carried balances for one FKEmployeeAEO. Values are kept as assigned.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEndOfYearPayAEO_NET.clsEndOfYearPayAEO")> Public Class clsEndOfYearPayAEO
	
	Private Const mstr_MODULE_NAME As String = "clsEndOfYearPayAEO"
	
	'Private
	Private mlngPKEndOfYearPayAEO As Integer
	''' <summary>
	''' Both key fields are 32-bit Integer despite the mlng prefix, so an implicitly converted Long
	''' above 2,147,483,647 throws OverflowException.
	''' </summary>
	Private mlngFKEmployeeAEO As Integer
	''' <summary>
	''' All four amounts read 0 until they are set.
	''' </summary>
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	Private mdblCFDeficitAmount As Double
	Private mdblCFPERAmount As Double
	
	'***** Properties *****
	
	Public Property PKEndOfYearPayAEO() As Integer
		Get
			PKEndOfYearPayAEO = mlngPKEndOfYearPayAEO
		End Get
		Set(ByVal Value As Integer)
			mlngPKEndOfYearPayAEO = Value
		End Set
	End Property
	
	
	Public Property FKEmployeeAEO() As Integer
		Get
			FKEmployeeAEO = mlngFKEmployeeAEO
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployeeAEO = Value
		End Set
	End Property
	
	
	Public Property BFLoanAmount() As Double
		Get
			BFLoanAmount = mdblBFLoanAmount
		End Get
		Set(ByVal Value As Double)
			mdblBFLoanAmount = Value
		End Set
	End Property
	
	
	Public Property BFLoanDeduction() As Double
		Get
			BFLoanDeduction = mdblBFLoanDeduction
		End Get
		Set(ByVal Value As Double)
			mdblBFLoanDeduction = Value
		End Set
	End Property
	
	
	Public Property CFDeficitAmount() As Double
		Get
			CFDeficitAmount = mdblCFDeficitAmount
		End Get
		Set(ByVal Value As Double)
			' No relation among the four amounts is enforced. Each setter accepts negative values
			' and leaves the other amounts as they are.
			mdblCFDeficitAmount = Value
		End Set
	End Property
	
	
	Public Property CFPERAmount() As Double
		Get
			CFPERAmount = mdblCFPERAmount
		End Get
		Set(ByVal Value As Double)
			mdblCFPERAmount = Value
		End Set
	End Property
End Class
