''' <summary>
''' Holds one employee record of the SAP kind as private fields behind public read/write properties
''' that store and return values unchanged, with no checks between fields. clsEmployeeSAPs.Add
''' creates instances with New and returns them for the caller to fill. Unlike the collection class,
''' it carries no ProgId attribute.
''' </summary>
Public Class clsEmployeeSAP


	Private Const mstr_MODULE_NAME As String = "clsEmployeeSAP"

	''' <summary>
	''' Keys default to 0 until set, and nothing here validates FKEmployee.
	''' </summary>
	Private mlngPKEmployeeSAP As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' The date fields are value-type Dates, so each unset one reads as Date.MinValue, and no
	''' ordering between them is enforced, for example between NotifiedLeaveStart and
	''' NotifiedLeaveEnd.
	''' </summary>
	Private mdtmMatchNotified As Date
	Private mdtmExpectedDate As Date
	Private mdtmActualDate As Date
	Private mdtmNotifiedLeaveStart As Date
	Private mdtmSAPStop As Date
	''' <summary>
	''' BasicAdjustment is a Long, so any whole number is accepted, while AverageWeeklyEarnings and
	''' LEL are Doubles stored as passed.
	''' </summary>
	Private mlngBasicAdjustment As Long
	Private mdblAverageWeeklyEarnings As Double
	Private mdblLEL As Double
	''' <summary>
	''' LatestWeekNo is a plain Long with no range limit applied.
	''' </summary>
	Private mlngLatestWeekNo As Long
	Private mdtmNotifiedLeaveEnd As Date

	Public Property PKEmployeeSAP() As Long
		Get
			PKEmployeeSAP = mlngPKEmployeeSAP
		End Get
		Set(ByVal Value As Long)
			mlngPKEmployeeSAP = Value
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
	Public Property NotifiedLeaveStart() As Date
		Get
			NotifiedLeaveStart = mdtmNotifiedLeaveStart
		End Get
		Set(ByVal Value As Date)
			mdtmNotifiedLeaveStart = Value
		End Set
	End Property
	Public Property SAPStop() As Date
		Get
			SAPStop = mdtmSAPStop
		End Get
		Set(ByVal Value As Date)
			mdtmSAPStop = Value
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
