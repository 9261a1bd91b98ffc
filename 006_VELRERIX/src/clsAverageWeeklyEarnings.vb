' Holds one earnings record: a key, employee and user foreign keys, a payslip date and a gross
' amount. Each sits in a field behind a property that stores and returns the value unchanged.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsAverageWeeklyEarnings")> _
Public Class clsAverageWeeklyEarnings
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsAverageWeeklyEarnings"
	
	'## MEMBER VARIABLES
	Private mlngPKAverageWeeklyEarnings As Long
	Private mlngFKEmployee As Long
	Private mlngFKUser As Long
	''' <summary>
	''' Reads as Date.MinValue until a caller sets it.
	''' </summary>
	Private mdtmPayslipDate As Date
	''' <summary>
	''' Double is binary floating point, so an amount such as 10.10 is held only approximately. Sums
	''' of many GrossPay values can differ in the last digits from exact decimal totals.
	''' </summary>
	Private mdblGrossPay As Double
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public Property PKAverageWeeklyEarnings() As Long
		Get
			'## PKAverageWeeklyEarnings getter
			PKAverageWeeklyEarnings = mlngPKAverageWeeklyEarnings
		End Get
		Set(Value As Long)
			'## PKAverageWeeklyEarnings setter
			mlngPKAverageWeeklyEarnings = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Long
		Get
			'## FKEmployee getter
			FKEmployee = mlngFKEmployee
		End Get
		Set(Value As Long)
			'## FKEmployee setter
			mlngFKEmployee = Value
		End Set
	End Property
	
	Public Property FKUser() As Long
		Get
			'## FKUser getter
			FKUser = mlngFKUser
		End Get
		Set(Value As Long)
			'## FKUser setter
			mlngFKUser = Value
		End Set
	End Property
	
	Public Property PayslipDate() As Date
		Get
			'## PayslipDate getter
			PayslipDate = mdtmPayslipDate
		End Get
		Set(Value As Date)
			'## PayslipDate setter
			mdtmPayslipDate = Value
		End Set
	End Property
	
	Public Property GrossPay() As Double
		Get
			'## GrossPay getter
			GrossPay = mdblGrossPay
		End Get
		Set(Value As Double)
			'## GrossPay setter
			mdblGrossPay = Value
		End Set
	End Property
	
End Class
