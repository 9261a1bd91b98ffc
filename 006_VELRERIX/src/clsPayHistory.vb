' Holds nine values behind read/write properties with no checks; each getter returns what the last
' setter stored. Salaried, PayRate, StdHours and Salary are independent. Nothing here chooses
' Salary over PayRate × StdHours, and nothing recomputes one value from the others.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayHistory_NET.clsPayHistory")> Public Class clsPayHistory
	Private Const mstr_MODULE_NAME As String = "clsPayHistory"

	''' <summary>
	''' These fields are 32-bit Integer despite the mlng prefix. Under Option Strict Off, a Long
	''' above 2,147,483,647 assigned to one of them is converted implicitly and throws
	''' OverflowException at run time.
	''' </summary>
	Private mlngPKPayHistory As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKPayFrequency As Integer
	Private mdtmStartDate As Date
	Private mblnSalaried As Boolean
	Private mdblPayRate As Double
	Private mdblStdHours As Double
	Private mdblSalary As Double
	Private mlngCalculationType As Integer

	Public Property PKPayHistory() As Integer
		Get
			PKPayHistory = mlngPKPayHistory
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayHistory = Value
		End Set
	End Property

	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
		End Set
	End Property

	Public Property FKPayFrequency() As Integer
		Get
			FKPayFrequency = mlngFKPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayFrequency = Value
		End Set
	End Property

	Public Property StartDate() As Date
		Get
			StartDate = mdtmStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmStartDate = Value
		End Set
	End Property

	Public Property Salaried() As Boolean
		Get
			Salaried = mblnSalaried
		End Get
		Set(ByVal Value As Boolean)
			mblnSalaried = Value
		End Set
	End Property

	Public Property PayRate() As Double
		Get
			PayRate = mdblPayRate
		End Get
		Set(ByVal Value As Double)
			mdblPayRate = Value
		End Set
	End Property

	Public Property StdHours() As Double
		Get
			StdHours = mdblStdHours
		End Get
		Set(ByVal Value As Double)
			mdblStdHours = Value
		End Set
	End Property

	Public Property Salary() As Double
		Get
			Salary = mdblSalary
		End Get
		Set(ByVal Value As Double)
			mdblSalary = Value
		End Set
	End Property

	''' <summary>
	''' CalculationType is an unchecked Integer; any value, including 0 on a new instance, is stored
	''' exactly as given.
	''' </summary>
	Public Property CalculationType() As Integer
		Get
			CalculationType = mlngCalculationType
		End Get
		Set(ByVal Value As Integer)
			mlngCalculationType = Value
		End Set
	End Property


End Class
