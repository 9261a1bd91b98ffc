Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Holds one deduction band. The setters accept any value, so nothing here keeps LowerEarnings
''' below UpperEarnings or a percentage within 0 to 100.
''' </summary>
<ProgId("clsLUAEODeduction_NET.clsLUAEODeduction")> _
Public Class clsLUAEODeduction
	Private Const mstr_MODULE_NAME As String = "clsLUAEODeduction"

	Private mlngPKLUAEODeduction As Integer
	''' <summary>
	''' Free text with no fixed set of values; Nothing until set, not an empty string.
	''' </summary>
	Private mstrPayFrequency As String
	Private mdblLowerEarnings As Double
	Private mdblUpperEarnings As Double
	Private mdblDeductionAmount As Double
	Private mlngDeductionPercentage As Integer
	Private mlngRemainderPercentage As Integer
	Private mlngAEOType As Integer

	Public Property PKLUAEODeduction() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			PKLUAEODeduction = mlngPKLUAEODeduction
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUAEODeduction = Value
		End Set
	End Property

	Public Property PayFrequency() As String
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			PayFrequency = mstrPayFrequency
		End Get
		Set(ByVal Value As String)
			mstrPayFrequency = Value
		End Set
	End Property

	Public Property LowerEarnings() As Double
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			LowerEarnings = mdblLowerEarnings
		End Get
		Set(ByVal Value As Double)
			mdblLowerEarnings = Value
		End Set
	End Property

	Public Property UpperEarnings() As Double
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			UpperEarnings = mdblUpperEarnings
		End Get
		Set(ByVal Value As Double)
			mdblUpperEarnings = Value
		End Set
	End Property

	Public Property DeductionAmount() As Double
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			DeductionAmount = mdblDeductionAmount
		End Get
		Set(ByVal Value As Double)
			mdblDeductionAmount = Value
		End Set
	End Property

	''' <summary>
	''' Whole percentages only. With Option Strict Off, a Double assigned here is rounded to even,
	''' so 12.5 is stored as 12 and 13.5 as 14.
	''' </summary>
	Public Property DeductionPercentage() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			DeductionPercentage = mlngDeductionPercentage
		End Get
		Set(ByVal Value As Integer)
			mlngDeductionPercentage = Value
		End Set
	End Property

	''' <summary>
	''' The same rounding to a whole number applies here.
	''' </summary>
	Public Property RemainderPercentage() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			RemainderPercentage = mlngRemainderPercentage
		End Get
		Set(ByVal Value As Integer)
			mlngRemainderPercentage = Value
		End Set
	End Property

	Public Property AEOType() As Integer
		Get
			'**
			'Description: as above with Set and Get meaning you set and read the
			'**
			AEOType = mlngAEOType
		End Get
		Set(ByVal Value As Integer)
			mlngAEOType = Value
		End Set
	End Property


End Class
