''' <summary>
''' Holds one company's payroll status row for a user: keys, text statuses, a month number,
''' year-to-date amounts held as Double, and an inactivity date. Every property stores and returns
''' its field unchanged, with no validation or calculation, so any totals must be worked out before
''' the values are set. clsReportEPSPayrollStatuss.Add creates instances and keeps them in a
''' Microsoft.VisualBasic.Collection, keyed when a non-empty key is given. COM clients create the
''' class by the ProgId in the attribute, whose prefix differs from the class name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportEPSPayrollStatus")> _
Public Class clsReportEPSPayrollStatus
	
	'------------------------------------------------------------------------------------------------------------
	'   NOT APPLICABLE
	'
	'   ˁ CLASS VERSION 4.1.3.0
	'
	'   ESTABLISHMENT CLASS MODULE
	'
	'------------------------------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "clsReportEPSPayrollStatus"
	
	'------------------------------------------------------------------------------------------------------------
	
	' OBJECT PROPERTIES
	
	Private mlngPKReportEPSPayrollStatus As Long
	''' <summary>
	''' FKCompany and FKUser are Long and default to 0, so a key that was never set cannot be told
	''' apart from a key set to 0.
	''' </summary>
	Private mlngFKCompany As Long
	Private mlngFKUser As Long
	''' <summary>
	''' The string fields start as Nothing and stay that way until a caller sets them.
	''' </summary>
	Private mstrCompanyName As String
	Private mstrClientNumber As String
	Private mstrSection As String
	Private mstrEPSStatus As String
	''' <summary>
	''' Month has no range check: it reads 0 until set, and values such as 13 or -1 are kept exactly
	''' as given.
	''' </summary>
	Private mlngMonth As Long
	''' <summary>
	''' The amounts are Double, so binary rounding can appear: adding 0.1 and 0.2 gives
	''' 0.30000000000000004, so round to two places before comparing or printing totals.
	''' </summary>
	Private mdblSSPRecoveryYTD As Double
	Private mdblSMPRecoveryYTD As Double
	Private mdblSMPCompYTD As Double
	Private mdblOSPPRecoveryYTD As Double
	Private mdblOSPPCompYTD As Double
	Private mdblASPPRecoveryYTD As Double
	Private mdblASPPCompYTD As Double
	Private mdblSAPRecoveryYTD As Double
	Private mdblSAPCompYTD As Double
	Private mdblCISDeductionsYTD As Double
	Private mdblNICHolidayYTD As Double
	''' <summary>
	''' RTIStatus and RTISubmissionType are free text that is never checked against any list of
	''' allowed values.
	''' </summary>
	Private mstrRTIStatus As String
	Private mstrRTISubmissionType As String
	''' <summary>
	''' EPSInactivityDate starts as Date.MinValue, so compare against that value to tell an unset
	''' date from a real one.
	''' </summary>
	Private mdtmEPSInactivityDate As Date
	''' <summary>
	''' The SHPP amounts come in a RecoveryYTD and CompYTD pair, as the SMP, OSPP, ASPP and SAP
	''' amounts do; SSP has only a recovery field.
	''' </summary>
	Private mdblSHPPRecoveryYTD As Double
	Private mdblSHPPCompYTD As Double
	
	'------------------------------------------------------------------------------------------------------------
	
	Public Property PKReportEPSPayrollStatus() As Long
		Get 
			PKReportEPSPayrollStatus = mlngPKReportEPSPayrollStatus
		End Get
		Set 
			mlngPKReportEPSPayrollStatus = Value
		End Set
	End Property

	Public Property FKCompany() As Long
		Get 
			FKCompany = mlngFKCompany
		End Get
		Set 
			mlngFKCompany = Value
		End Set
	End Property

	Public Property FKUser() As Long
		Get 
			FKUser = mlngFKUser
		End Get
		Set 
			mlngFKUser = Value
		End Set
	End Property

	Public Property CompanyName() As String
		Get 
			CompanyName = mstrCompanyName
		End Get
		Set 
			mstrCompanyName = Value
		End Set
	End Property

	Public Property ClientNumber() As String
		Get 
			ClientNumber = mstrClientNumber
		End Get
		Set 
			mstrClientNumber = Value
		End Set
	End Property

	Public Property Section() As String
		Get 
			Section = mstrSection
		End Get
		Set 
			mstrSection = Value
		End Set
	End Property

	Public Property EPSStatus() As String
		Get 
			EPSStatus = mstrEPSStatus
		End Get
		Set 
			mstrEPSStatus = Value
		End Set
	End Property

	''' <summary>
	''' Inside this class, an unqualified Month(d) call resolves to this property and not to
	''' Microsoft.VisualBasic.DateAndTime.Month, so any date code added here must write
	''' DateAndTime.Month.
	''' </summary>
	Public Property Month() As Long
		Get 
			Month = mlngMonth
		End Get
		Set 
			mlngMonth = Value
		End Set
	End Property

	Public Property SSPRecoveryYTD() As Double
		Get 
			SSPRecoveryYTD = mdblSSPRecoveryYTD
		End Get
		Set 
			mdblSSPRecoveryYTD = Value
		End Set
	End Property

	Public Property SMPRecoveryYTD() As Double
		Get 
			SMPRecoveryYTD = mdblSMPRecoveryYTD
		End Get
		Set 
			mdblSMPRecoveryYTD = Value
		End Set
	End Property

	Public Property SMPCompYTD() As Double
		Get 
			SMPCompYTD = mdblSMPCompYTD
		End Get
		Set 
			mdblSMPCompYTD = Value
		End Set
	End Property

	Public Property OSPPRecoveryYTD() As Double
		Get 
			OSPPRecoveryYTD = mdblOSPPRecoveryYTD
		End Get
		Set 
			mdblOSPPRecoveryYTD = Value
		End Set
	End Property

	Public Property OSPPCompYTD() As Double
		Get 
			OSPPCompYTD = mdblOSPPCompYTD
		End Get
		Set 
			mdblOSPPCompYTD = Value
		End Set
	End Property

	Public Property ASPPRecoveryYTD() As Double
		Get 
			ASPPRecoveryYTD = mdblASPPRecoveryYTD
		End Get
		Set 
			mdblASPPRecoveryYTD = Value
		End Set
	End Property

	Public Property ASPPCompYTD() As Double
		Get 
			ASPPCompYTD = mdblASPPCompYTD
		End Get
		Set 
			mdblASPPCompYTD = Value
		End Set
	End Property

	Public Property SAPRecoveryYTD() As Double
		Get 
			SAPRecoveryYTD = mdblSAPRecoveryYTD
		End Get
		Set 
			mdblSAPRecoveryYTD = Value
		End Set
	End Property

	Public Property SAPCompYTD() As Double
		Get 
			SAPCompYTD = mdblSAPCompYTD
		End Get
		Set 
			mdblSAPCompYTD = Value
		End Set
	End Property

	Public Property CISDeductionsYTD() As Double
		Get 
			CISDeductionsYTD = mdblCISDeductionsYTD
		End Get
		Set 
			mdblCISDeductionsYTD = Value
		End Set
	End Property

	Public Property NICHolidayYTD() As Double
		Get 
			NICHolidayYTD = mdblNICHolidayYTD
		End Get
		Set 
			mdblNICHolidayYTD = Value
		End Set
	End Property

	Public Property RTIStatus() As String
		Get 
			RTIStatus = mstrRTIStatus
		End Get
		Set 
			mstrRTIStatus = Value
		End Set
	End Property

	Public Property RTISubmissionType() As String
		Get 
			RTISubmissionType = mstrRTISubmissionType
		End Get
		Set 
			mstrRTISubmissionType = Value
		End Set
	End Property

	Public Property EPSInactivityDate() As Date
		Get 
			EPSInactivityDate = mdtmEPSInactivityDate
		End Get
		Set 
			mdtmEPSInactivityDate = Value
		End Set
	End Property

    ''' <summary>
    ''' This setter and SHPPCompYTD's setter name their parameter instead of using the implicit
    ''' Value, but like the others they only store the argument.
    ''' </summary>
    Public Property SHPPRecoveryYTD() As Double
        Get
            SHPPRecoveryYTD = mdblSHPPRecoveryYTD
        End Get
        Set(vdblValue As Double)
            mdblSHPPRecoveryYTD = vdblValue
        End Set
    End Property

	Public Property SHPPCompYTD() As Double
		Get 
			SHPPCompYTD = mdblSHPPCompYTD
		End Get
		Set (Vdbl As Double)
			mdblSHPPCompYTD = Vdbl
		End Set
	End Property

	
	'------------------------------------------------------------------------------------------------------------
	
End Class
