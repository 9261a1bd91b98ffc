' Holds one employee's set of SMP values as private fields. Each field is exposed through a
' read/write property that stores and returns the value unchanged. Nothing is validated, derived
' or saved here. clsEmployeeSMPs.Add creates an empty instance, keeps it in its Collection and
' returns it for the caller to fill in.
Option Strict Off
Option Explicit On
''' <summary>
''' With no constructor, a new instance starts with every Date field at Date.MinValue, every number
''' at zero and both flags False, so an unset date cannot be told apart from one deliberately stored
''' as that minimum.
''' </summary>
Public Class clsEmployeeSMP
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSMP"
	
	'Private
	Private mlngPKEmployeeSMP As Long
	Private mlngFKEmployee As Long
	Private mdtmExpectedDate As Date
	Private mdtmActualDate As Date
	Private mblnStillBirth As Boolean
	Private mdtmPRIstart As Date
	Private mdtmNotifiedLeaveStart As Date
	''' <summary>
	''' The leave start, leave end and stop dates are stored independently; no ordering between them
	''' is checked here, so callers must keep any such rule themselves.
	''' </summary>
	Private mdtmSMPStop As Date
	Private mdblMAPaid As Double
	''' <summary>
	''' Whole numbers only: a Double passed from code compiled with Option Strict Off is rounded to
	''' the nearest Long, ties going to the even value, so 2.5 is stored as 2 and 3.5 as 4.
	''' </summary>
	Private mlngBasicAdjustment As Long
	Private mdblAverageWeeklyEarnings As Double
	Private mblnMATB1Provided As Boolean
	Private mdblLEL As Double
	''' <summary>
	''' Any Long is accepted, including zero and negatives; no range is checked.
	''' </summary>
	Private mlngLatestWeekNo As Long
	Private mdtmNotifiedLeaveEnd As Date
	
	'***** Properties *****
	
	Public Property PKEmployeeSMP() As Long
		Get
			PKEmployeeSMP = mlngPKEmployeeSMP
		End Get
		Set(ByVal Value As Long)
			mlngPKEmployeeSMP = Value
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
	
	
	Public Property PRIstart() As Date
		Get
			PRIstart = mdtmPRIstart
		End Get
		Set(ByVal Value As Date)
			mdtmPRIstart = Value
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
	
	
	Public Property SMPStop() As Date
		Get
			SMPStop = mdtmSMPStop
		End Get
		Set(ByVal Value As Date)
			mdtmSMPStop = Value
		End Set
	End Property
	
	
	Public Property MAPaid() As Double
		Get
			MAPaid = mdblMAPaid
		End Get
		Set(ByVal Value As Double)
			mdblMAPaid = Value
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
	
	
	Public Property MATB1Provided() As Boolean
		Get
			MATB1Provided = mblnMATB1Provided
		End Get
		Set(ByVal Value As Boolean)
			mblnMATB1Provided = Value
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
	
	
	Public Property LatestWeekNo() As Long
		Get
			LatestWeekNo = mlngLatestWeekNo
		End Get
		Set(ByVal Value As Long)
			mlngLatestWeekNo = Value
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
