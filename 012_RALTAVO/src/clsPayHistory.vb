' Holds one pay history record for clsPayHistorys, whose Add creates it, stores it and returns it
' to be filled; each property only stores and returns its private field. Unlike the other records,
' it compiles with Option Strict On and its number fields are Integer, which is 32-bit in VB.NET.
' A caller holding a Long must convert explicitly, and values above 2,147,483,647 raise
' OverflowException on conversion.
Option Strict On
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsPayHistory_NET.clsPayHistory")> Public Class clsPayHistory
	
	'----------------------------------------------------------------------
	'Module	: clsPayHistory
	'
	'Description	:
	'----------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayHistory"
	
	'Defaults
	Private mlngPKPayHistory As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKPayFrequency As Integer
	Private mdtmStartDate As Date
	''' <summary>
	''' Salaried does not choose between Salary and PayRate with StdHours; all are kept as set, so a
	''' salaried record may still carry a PayRate.
	''' </summary>
	Private mblnSalaried As Boolean
	Private mdblPayRate As Double
	Private mdblStdHours As Double
	Private mdblSalary As Double
	''' <summary>
	''' CalculationType accepts any Integer, including 0 when never set.
	''' </summary>
	Private mlngCalculationType As Integer
	
	Public Property PKPayHistory() As Integer
		Get
			PKPayHistory = mlngPKPayHistory
		End Get
		Set(ByVal lngNewValue As Integer)
			mlngPKPayHistory = lngNewValue
		End Set
	End Property
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngNewValue As Integer)
			mlngFKEmployee = lngNewValue
		End Set
	End Property
	
	Public Property FKPayFrequency() As Integer
		Get
			FKPayFrequency = mlngFKPayFrequency
		End Get
		Set(ByVal lngNewValue As Integer)
			mlngFKPayFrequency = lngNewValue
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
	
	Public Property Salaried() As Boolean
		Get
			Salaried = mblnSalaried
		End Get
		Set(ByVal blnNewValue As Boolean)
			mblnSalaried = blnNewValue
		End Set
	End Property
	
	Public Property PayRate() As Double
		Get
			PayRate = mdblPayRate
		End Get
		Set(ByVal dblNewValue As Double)
			mdblPayRate = dblNewValue
		End Set
	End Property
	
	Public Property StdHours() As Double
		Get
			StdHours = mdblStdHours
		End Get
		Set(ByVal dblNewValue As Double)
			mdblStdHours = dblNewValue
		End Set
	End Property
	
	Public Property Salary() As Double
		Get
			Salary = mdblSalary
		End Get
		Set(ByVal dblNewValue As Double)
			mdblSalary = dblNewValue
		End Set
	End Property
	
	Public Property CalculationType() As Integer
		Get
			CalculationType = mlngCalculationType
		End Get
		Set(ByVal lngNewValue As Integer)
			mlngCalculationType = lngNewValue
		End Set
	End Property
End Class
