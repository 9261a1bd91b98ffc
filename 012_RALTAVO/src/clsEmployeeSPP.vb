' Holds one employee's set of SPP values as private fields, each behind a read/write property that
' passes the value through unchanged. These include an adoption flag and a match date alongside
' the expected and actual dates. clsEmployeeSPPs.Add creates a blank instance, stores it in its
' Collection and returns it for the caller to populate; no checks or calculations happen here.
Option Strict Off
Option Explicit On
''' <summary>
''' Without a constructor, unset Date fields hold Date.MinValue, numbers hold zero and the three
''' flags are False.
''' </summary>
Public Class clsEmployeeSPP
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSPP"
	
	'Private
	Private mlngPKEmployeeSPP As Long
	Private mlngFKEmployee As Long
	Private mblnAdoption As Boolean
	Private mdtmMatchNotified As Date
	Private mdtmExpectedDate As Date
	Private mdtmActualDate As Date
	Private mblnStillBirth As Boolean
	Private mdtmNotifiedLeaveStart As Date
	''' <summary>
	''' The stop date and the notified leave dates are independent values; nothing here compares
	''' them.
	''' </summary>
	Private mdtmSPPStop As Date
	''' <summary>
	''' Takes whole numbers only; a fractional Double from Option Strict Off code is rounded to
	''' nearest with ties to even, so 1.5 becomes 2 and 2.5 also becomes 2.
	''' </summary>
	Private mlngBasicAdjustment As Long
	Private mdblAverageWeeklyEarnings As Double
	Private mblnSC3Provided As Boolean
	Private mdblLEL As Double
	Private mdtmNotifiedLeaveEnd As Date
	
	'***** Properties *****
	
	Public Property PKEmployeeSPP() As Long
		Get
			PKEmployeeSPP = mlngPKEmployeeSPP
		End Get
		Set(ByVal Value As Long)
			mlngPKEmployeeSPP = Value
		End Set
	End Property
	
	
	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Long)
			mlngFKEmployee = Value
		End Set
	End Property
	
	
	Public Property Adoption() As Boolean
		Get
			Adoption = mblnAdoption
		End Get
		Set(ByVal Value As Boolean)
			' Setting Adoption does not clear or change ExpectedDate, ActualDate or MatchNotified;
			' every field keeps whatever was last assigned.
			mblnAdoption = Value
		End Set
	End Property
	
	
	Public Property MatchNotified() As Date
		Get
			MatchNotified = mdtmMatchNotified
		End Get
		Set(ByVal Value As Date)
			mdtmMatchNotified = Value
		End Set
	End Property
	
	
	Public Property ExpectedDate() As Date
		Get
			ExpectedDate = mdtmExpectedDate
		End Get
		Set(ByVal Value As Date)
			mdtmExpectedDate = Value
		End Set
	End Property
	
	
	Public Property ActualDate() As Date
		Get
			ActualDate = mdtmActualDate
		End Get
		Set(ByVal Value As Date)
			mdtmActualDate = Value
		End Set
	End Property
	
	
	Public Property StillBirth() As Boolean
		Get
			StillBirth = mblnStillBirth
		End Get
		Set(ByVal Value As Boolean)
			mblnStillBirth = Value
		End Set
	End Property
	
	
	Public Property NotifiedLeaveStart() As Date
		Get
			NotifiedLeaveStart = mdtmNotifiedLeaveStart
		End Get
		Set(ByVal Value As Date)
			mdtmNotifiedLeaveStart = Value
		End Set
	End Property
	
	
	Public Property SPPStop() As Date
		Get
			SPPStop = mdtmSPPStop
		End Get
		Set(ByVal Value As Date)
			mdtmSPPStop = Value
		End Set
	End Property
	
	
	Public Property BasicAdjustment() As Long
		Get
			BasicAdjustment = mlngBasicAdjustment
		End Get
		Set(ByVal Value As Long)
			mlngBasicAdjustment = Value
		End Set
	End Property
	
	
	Public Property AverageWeeklyEarnings() As Double
		Get
			AverageWeeklyEarnings = mdblAverageWeeklyEarnings
		End Get
		Set(ByVal Value As Double)
			mdblAverageWeeklyEarnings = Value
		End Set
	End Property
	
	
	Public Property SC3Provided() As Boolean
		Get
			SC3Provided = mblnSC3Provided
		End Get
		Set(ByVal Value As Boolean)
			mblnSC3Provided = Value
		End Set
	End Property
	
	
	Public Property LEL() As Double
		Get
			LEL = mdblLEL
		End Get
		Set(ByVal Value As Double)
			mdblLEL = Value
		End Set
	End Property
	
	
	Public Property NotifiedLeaveEnd() As Date
		Get
			NotifiedLeaveEnd = mdtmNotifiedLeaveEnd
		End Get
		Set(ByVal Value As Date)
			mdtmNotifiedLeaveEnd = Value
		End Set
	End Property
End Class
