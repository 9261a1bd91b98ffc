' Holds one log record as a flat set of read/write properties, each copying to or from its own
' private field with no validation, conversion or computed values. clsRTILogs.Add creates and
' stores instances of this class and hands each one back for the caller to fill in. A field that
' is never assigned keeps its .NET default: 0 for the Long and Double values, Nothing for strings,
' False for the flag and Date.MinValue for dates. An unset value therefore looks the same as a
' real zero.
Option Explicit On


''' <summary>
''' The ProgId attribute gives COM clients the name "clsTempHolMaint_NET.clsRTILog" for this class,
''' so changing that string changes the name they must use.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsRTILog")> Public Class clsRTILog
	Private Const mstr_MODULE_NAME As String = "clsRTILog"
	''' <summary>
	''' Key fields are Long, which is 64-bit in VB.NET, while the other record classes in this set
	''' use 32-bit Integer keys; moving a value above 2,147,483,647 from here into one of those
	''' would overflow.
	''' </summary>
	Private mlngPKRTILog As Long
	Private mlngFKCompany As Long
	Private mlngFKDivision As Long
	Private mlngFKDepartment As Long
	Private mlngFKLocation As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' String fields start as Nothing rather than an empty string; Len() returns 0 for both, but
	''' calling a member such as .Length on an unset value throws.
	''' </summary>
	Private mstrRTIMessageType As String
	''' <summary>
	''' Date is a value type, so an unset date is #1/1/0001 12:00:00 AM# (Date.MinValue), not
	''' Nothing; test against that value to detect a date that was never assigned.
	''' </summary>
	Private mdtmDateCreated As Date
	Private mdtmDateSubmitted As Date
	Private mdtmDateResponseReceived As Date
	''' <summary>
	''' The start and end periods are independent Longs; nothing here keeps StartPeriod at or below
	''' EndPeriod.
	''' </summary>
	Private mlngStartPeriod As Long
	Private mlngEndPeriod As Long
	Private mstrStatus As String
	Private mstrErrorMessage As String
	Private mstrRTICorrelationID As String
	Private mlngFKLUPayFrequency As Long
	''' <summary>
	''' Held as one string; any list format inside it belongs to callers, since this class stores
	''' and returns it unchanged.
	''' </summary>
	Private mstrPKsOfCompaniesWithSameTaxRef As String
	''' <summary>
	''' Amounts are binary Doubles, so sums can drift: adding 0.1 and 0.2 gives 0.30000000000000004,
	''' so totals should be rounded before being compared or shown.
	''' </summary>
	Private mdblFPSYTDTax As Double
	Private mdblFPSYTDStudentLoan As Double
	Private mdblFPSYTDErNI As Double
	Private mdblFPSYTDEeNI As Double
	Private mdblFPSYTDLiability As Double
	Private mdblFPSTPTax As Double
	Private mdblFPSTPStudentLoan As Double
	Private mdblFPSTPErNI As Double
	Private mdblFPSTPEeNI As Double
	Private mdblFPSTPLiability As Double
	Private mdblEPSCISDedn As Double
	Private mdblEPSNICHol As Double
	Private mdblEPSTotalRecovery As Double
	Private mdblEPSTotalCompensation As Double
	''' <summary>
	''' The inactivity range is two separate dates, with no check that the from date comes before
	''' the to date.
	''' </summary>
	Private mdtmInactivityFromDate As Date
	Private mdtmInactivityToDate As Date
	Private mblnDeclarationsSubmitted As Boolean
	
	''' <summary>
	''' Every property follows this pattern: the Get assigns to the property name, which VB returns
	''' as the result, and the Set copies Value into the field as given, so the last write wins and
	''' no range or format is enforced.
	''' </summary>
	Public Property PKRTILog() As Long
		Get
			PKRTILog = mlngPKRTILog
		End Get
		Set(ByVal Value As Long)
			mlngPKRTILog = Value
		End Set
	End Property
	
	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKDivision() As Long
		Get
			FKDivision = mlngFKDivision
		End Get
		Set(ByVal Value As Long)
			mlngFKDivision = Value
		End Set
	End Property
	
	Public Property FKDepartment() As Long
		Get
			FKDepartment = mlngFKDepartment
		End Get
		Set(ByVal Value As Long)
			mlngFKDepartment = Value
		End Set
	End Property
	
	Public Property FKLocation() As Long
		Get
			FKLocation = mlngFKLocation
		End Get
		Set(ByVal Value As Long)
			mlngFKLocation = Value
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
	
	Public Property RTIMessageType() As String
		Get
			RTIMessageType = mstrRTIMessageType
		End Get
		Set(ByVal Value As String)
			mstrRTIMessageType = Value
		End Set
	End Property
	
	Public Property DateCreated() As Date
		Get
			DateCreated = mdtmDateCreated
		End Get
		Set(ByVal Value As Date)
			mdtmDateCreated = Value
		End Set
	End Property
	
	Public Property DateSubmitted() As Date
		Get
			DateSubmitted = mdtmDateSubmitted
		End Get
		Set(ByVal Value As Date)
			mdtmDateSubmitted = Value
		End Set
	End Property
	
	Public Property DateResponseReceived() As Date
		Get
			DateResponseReceived = mdtmDateResponseReceived
		End Get
		Set(ByVal Value As Date)
			mdtmDateResponseReceived = Value
		End Set
	End Property
	
	Public Property StartPeriod() As Long
		Get
			StartPeriod = mlngStartPeriod
		End Get
		Set(ByVal Value As Long)
			mlngStartPeriod = Value
		End Set
	End Property
	
	Public Property EndPeriod() As Long
		Get
			EndPeriod = mlngEndPeriod
		End Get
		Set(ByVal Value As Long)
			mlngEndPeriod = Value
		End Set
	End Property
	
	''' <summary>
	''' Any string is accepted; no fixed list of statuses is checked here.
	''' </summary>
	Public Property Status() As String
		Get
			Status = mstrStatus
		End Get
		Set(ByVal Value As String)
			mstrStatus = Value
		End Set
	End Property
	
	Public Property ErrorMessage() As String
		Get
			ErrorMessage = mstrErrorMessage
		End Get
		Set(ByVal Value As String)
			mstrErrorMessage = Value
		End Set
	End Property
	
	Public Property RTICorrelationID() As String
		Get
			RTICorrelationID = mstrRTICorrelationID
		End Get
		Set(ByVal Value As String)
			mstrRTICorrelationID = Value
		End Set
	End Property
	
	Public Property FKLUPayFrequency() As Long
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Long)
			mlngFKLUPayFrequency = Value
		End Set
	End Property
	
	Public Property PKsOfCompaniesWithSameTaxRef() As String
		Get
			PKsOfCompaniesWithSameTaxRef = mstrPKsOfCompaniesWithSameTaxRef
		End Get
		Set(ByVal Value As String)
			mstrPKsOfCompaniesWithSameTaxRef = Value
		End Set
	End Property
	
	Public Property FPSYTDTax() As Double
		Get
			FPSYTDTax = mdblFPSYTDTax
		End Get
		Set(ByVal Value As Double)
			mdblFPSYTDTax = Value
		End Set
	End Property
	
	Public Property FPSYTDStudentLoan() As Double
		Get
			FPSYTDStudentLoan = mdblFPSYTDStudentLoan
		End Get
		Set(ByVal Value As Double)
			mdblFPSYTDStudentLoan = Value
		End Set
	End Property
	
	Public Property FPSYTDErNI() As Double
		Get
			FPSYTDErNI = mdblFPSYTDErNI
		End Get
		Set(ByVal Value As Double)
			mdblFPSYTDErNI = Value
		End Set
	End Property
	
	Public Property FPSYTDEeNI() As Double
		Get
			FPSYTDEeNI = mdblFPSYTDEeNI
		End Get
		Set(ByVal Value As Double)
			mdblFPSYTDEeNI = Value
		End Set
	End Property
	
	Public Property FPSYTDLiability() As Double
		Get
			FPSYTDLiability = mdblFPSYTDLiability
		End Get
		Set(ByVal Value As Double)
			mdblFPSYTDLiability = Value
		End Set
	End Property
	
	Public Property FPSTPTax() As Double
		Get
			FPSTPTax = mdblFPSTPTax
		End Get
		Set(ByVal Value As Double)
			mdblFPSTPTax = Value
		End Set
	End Property
	
	Public Property FPSTPStudentLoan() As Double
		Get
			FPSTPStudentLoan = mdblFPSTPStudentLoan
		End Get
		Set(ByVal Value As Double)
			mdblFPSTPStudentLoan = Value
		End Set
	End Property
	
	Public Property FPSTPErNI() As Double
		Get
			FPSTPErNI = mdblFPSTPErNI
		End Get
		Set(ByVal Value As Double)
			mdblFPSTPErNI = Value
		End Set
	End Property
	
	Public Property FPSTPEeNI() As Double
		Get
			FPSTPEeNI = mdblFPSTPEeNI
		End Get
		Set(ByVal Value As Double)
			mdblFPSTPEeNI = Value
		End Set
	End Property
	
	Public Property FPSTPLiability() As Double
		Get
			FPSTPLiability = mdblFPSTPLiability
		End Get
		Set(ByVal Value As Double)
			mdblFPSTPLiability = Value
		End Set
	End Property
	
	Public Property EPSCISDedn() As Double
		Get
			EPSCISDedn = mdblEPSCISDedn
		End Get
		Set(ByVal Value As Double)
			mdblEPSCISDedn = Value
		End Set
	End Property
	
	Public Property EPSNICHol() As Double
		Get
			EPSNICHol = mdblEPSNICHol
		End Get
		Set(ByVal Value As Double)
			mdblEPSNICHol = Value
		End Set
	End Property
	
	Public Property EPSTotalRecovery() As Double
		Get
			EPSTotalRecovery = mdblEPSTotalRecovery
		End Get
		Set(ByVal Value As Double)
			mdblEPSTotalRecovery = Value
		End Set
	End Property
	
	Public Property EPSTotalCompensation() As Double
		Get
			EPSTotalCompensation = mdblEPSTotalCompensation
		End Get
		Set(ByVal Value As Double)
			mdblEPSTotalCompensation = Value
		End Set
	End Property
	
	Public Property InactivityFromDate() As Date
		Get
			InactivityFromDate = mdtmInactivityFromDate
		End Get
		Set(ByVal Value As Date)
			mdtmInactivityFromDate = Value
		End Set
	End Property
	
	Public Property InactivityToDate() As Date
		Get
			InactivityToDate = mdtmInactivityToDate
		End Get
		Set(ByVal Value As Date)
			mdtmInactivityToDate = Value
		End Set
	End Property
	
	Public Property DeclarationsSubmitted() As Boolean
		Get
			DeclarationsSubmitted = mblnDeclarationsSubmitted
		End Get
		Set(ByVal Value As Boolean)
			mblnDeclarationsSubmitted = Value
		End Set
	End Property
End Class
