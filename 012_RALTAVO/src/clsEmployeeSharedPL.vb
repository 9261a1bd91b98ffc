''' <summary>
''' Holds one employee record of the SharedPL kind as private fields behind public read/write
''' properties that store and return values unchanged. Nothing here links fields to one another: the
''' Adoption flag does not change which date fields apply, and the leave start and stop dates are
''' not compared. The ProgId attribute gives the class the stated COM identifier.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeeSharedPL")> Public Class clsEmployeeSharedPL

	Private Const mstr_MODULE_NAME As String = "clsEmployeeSharedPL"

	Private mlngPKEmployeeSharedPL As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' FKPartnerDetails, like the other keys, reads 0 until set and is not validated here.
	''' </summary>
	Private mlngFKPartnerDetails As Long
	''' <summary>
	''' Each Date field is a value type, so an unset one reads as Date.MinValue rather than Nothing.
	''' </summary>
	Private mdtmDOBorAdoptionCertIssued As Date
	''' <summary>
	''' The Adoption flag only records a Boolean, and the same expected and actual date fields are
	''' used whether it is True or False.
	''' </summary>
	Private mblnAdoption As Boolean
	Private mdtmExpectedDateofBirthOrAdoption As Date
	Private mdtmActualDateofBirthOrAdoption As Date
	Private mdtmLeaveStartDate As Date
	Private mdtmLeaveStopDate As Date
	Private mblnDeclarationProvided As Boolean
	''' <summary>
	''' BasicPayAdjustmentType is a Long, not an Enum, so any number is stored as given.
	''' </summary>
	Private mlngBasicPayAdjustmentType As Long
	''' <summary>
	''' The earnings and LELOfCurrentTaxYear values are Doubles kept exactly as passed, with no
	''' rounding here.
	''' </summary>
	Private mdblAverageWeeklyEarnings As Double
	Private mdblLELOfCurrentTaxYear As Double
	''' <summary>
	''' FKRTILog is a Long key and FPSStatus a free string that starts as Nothing, and the class
	''' checks neither against any list of values.
	''' </summary>
	Private mlngFKRTILog As Long
	Private mstrFPSStatus As String

	Public Property PKEmployeeSharedPL() As Long
		Get
			PKEmployeeSharedPL = mlngPKEmployeeSharedPL
		End Get
		Set(ByVal Value As Long)
			mlngPKEmployeeSharedPL = Value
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
	Public Property FKPartnerDetails() As Long
		Get
			FKPartnerDetails = mlngFKPartnerDetails
		End Get
		Set(ByVal Value As Long)
			mlngFKPartnerDetails = Value
		End Set
	End Property
	Public Property DOBorAdoptionCertIssued() As Date
		Get
			DOBorAdoptionCertIssued = mdtmDOBorAdoptionCertIssued
		End Get
		Set(ByVal Value As Date)
			mdtmDOBorAdoptionCertIssued = Value
		End Set
	End Property
	Public Property Adoption() As Boolean
		Get
			Adoption = mblnAdoption
		End Get
		Set(ByVal Value As Boolean)
			mblnAdoption = Value
		End Set
	End Property
	Public Property ExpectedDateofBirthOrAdoption() As Date
		Get
			ExpectedDateofBirthOrAdoption = mdtmExpectedDateofBirthOrAdoption
		End Get
		Set(ByVal Value As Date)
			mdtmExpectedDateofBirthOrAdoption = Value
		End Set
	End Property
	Public Property ActualDateofBirthOrAdoption() As Date
		Get
			ActualDateofBirthOrAdoption = mdtmActualDateofBirthOrAdoption
		End Get
		Set(ByVal Value As Date)
			mdtmActualDateofBirthOrAdoption = Value
		End Set
	End Property
	Public Property LeaveStartDate() As Date
		Get
			LeaveStartDate = mdtmLeaveStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmLeaveStartDate = Value
		End Set
	End Property
	Public Property LeaveStopDate() As Date
		Get
			LeaveStopDate = mdtmLeaveStopDate
		End Get
		Set(ByVal Value As Date)
			mdtmLeaveStopDate = Value
		End Set
	End Property
	Public Property DeclarationProvided() As Boolean
		Get
			DeclarationProvided = mblnDeclarationProvided
		End Get
		Set(ByVal Value As Boolean)
			mblnDeclarationProvided = Value
		End Set
	End Property
	Public Property BasicPayAdjustmentType() As Long
		Get
			BasicPayAdjustmentType = mlngBasicPayAdjustmentType
		End Get
		Set(ByVal Value As Long)
			mlngBasicPayAdjustmentType = Value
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
	Public Property LELOfCurrentTaxYear() As Double
		Get
			LELOfCurrentTaxYear = mdblLELOfCurrentTaxYear
		End Get
		Set(ByVal Value As Double)
			mdblLELOfCurrentTaxYear = Value
		End Set
	End Property
	Public Property FKRTILog() As Long
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Long)
			mlngFKRTILog = Value
		End Set
	End Property
	Public Property FPSStatus() As String
		Get
			FPSStatus = mstrFPSStatus
		End Get
		Set(ByVal Value As String)
			mstrFPSStatus = Value
		End Set
	End Property

End Class
