''' <summary>
''' Holds one employer payment summary status row for a company. All values are plain fields; none
''' is derived or validated here.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportEPSPayrollStatus")>
Public Class clsReportEPSPayrollStatus
	
	Const mstr_MODULE_NAME As String = "clsReportEPSPayrollStatus"
	
	''' <summary>
	''' Record key read and written through PKReportEPSPayrollStatus; a new instance holds 0 until
	''' the caller sets it, and the class never generates or checks a key itself.
	''' </summary>
	Private mlngPKReportEPSPayrollStatus As Long
	''' <summary>
	''' Company and user links are stored as bare Long values; nothing here confirms that a matching
	''' company or user exists, and both read as 0 when unset.
	''' </summary>
	Private mlngFKCompany As Long
	Private mlngFKUser As Long
	''' <summary>
	''' The four text fields start as Nothing rather than as text, so a caller reading CompanyName,
	''' ClientNumber, Section or EPSStatus before setting them must handle Nothing.
	''' </summary>
	Private mstrCompanyName As String
	Private mstrClientNumber As String
	Private mstrSection As String
	Private mstrEPSStatus As String
	''' <summary>
	''' Month is a plain Long with no range enforced, so any number set by the caller is kept.
	''' </summary>
	Private mlngMonth As Long
	''' <summary>
	''' Each recovery and compensation year-to-date amount is set on its own. Nothing here keeps a
	''' pair consistent or totals them, and unset amounts read as 0.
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
	''' Status and submission type are free text; no list of allowed values is enforced.
	''' </summary>
	Private mstrRTIStatus As String
	Private mstrRTISubmissionType As String
	''' <summary>
	''' An unset Date holds Date.MinValue, not Nothing. Callers must test for that value to tell a
	''' missing inactivity date from a real one.
	''' </summary>
	Private mdtmEPSInactivityDate As Date
	Private mdblSHPPRecoveryYTD As Double
	Private mdblSHPPCompYTD As Double
	
	
	Public Property PKReportEPSPayrollStatus() As Long
		Get
			' Each getter assigns the backing field to the property name, which in Visual Basic
			' becomes the return value; no getter computes or formats anything, so a read returns
			' exactly the last stored value.
			PKReportEPSPayrollStatus = mlngPKReportEPSPayrollStatus
		End Get
	Set(ByVal lngNewValue As Long)
		' Each setter overwrites its field with no check or side effect, so setting the same value
		' twice is harmless and the last write wins.
		mlngPKReportEPSPayrollStatus = lngNewValue
		End Set
	End Property
	
	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKCompany = lngNewValue
		End Set
	End Property
	
	Public Property FKUser() As Long
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKUser = lngNewValue
		End Set
	End Property
	
	Public Property CompanyName() As String
		Get
			CompanyName = mstrCompanyName
		End Get
		Set(ByVal strNewValue As String)
			' The name is stored apart from FKCompany and nothing ties the two together, so a row
			' can hold a name that does not belong to its company key.
			mstrCompanyName = strNewValue
			 End Set
	End Property
	
	Public Property ClientNumber() As String
		Get
			ClientNumber = mstrClientNumber
		End Get
		Set(ByVal strNewValue As String)
			mstrClientNumber = strNewValue
			 End Set
	End Property
	
	Public Property Section() As String
		Get
			Section = mstrSection
		End Get
		Set(ByVal strNewValue As String)
			mstrSection = strNewValue
			 End Set
	End Property
	
	Public Property EPSStatus() As String
		Get
			EPSStatus = mstrEPSStatus
		End Get
		Set(ByVal strNewValue As String)
			mstrEPSStatus = strNewValue
			 End Set
	End Property
	
	Public Property Month() As Long
		Get
			Month = mlngMonth
		End Get
		Set(ByVal lngNewValue As Long)
			' A value such as 0 or 13 is stored as given; any check on the month range has to be
			' done by the caller before setting it.
			mlngMonth = lngNewValue
		End Set
	End Property
	
	Public Property SSPRecoveryYTD() As Double
		Get
			SSPRecoveryYTD = mdblSSPRecoveryYTD
		End Get
		Set(ByVal dblNewValue As Double)
			' A negative or fractional amount such as -12.5 is stored unchanged and read back as
			' -12.5, since no rounding or sign check is applied.
			mdblSSPRecoveryYTD = dblNewValue
		End Set
	End Property
	
	Public Property SMPRecoveryYTD() As Double
		Get
			SMPRecoveryYTD = mdblSMPRecoveryYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblSMPRecoveryYTD = dblNewValue
		End Set
	End Property
	
	Public Property SMPCompYTD() As Double
		Get
			SMPCompYTD = mdblSMPCompYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblSMPCompYTD = dblNewValue
		End Set
	End Property
	
	Public Property OSPPRecoveryYTD() As Double
		Get
			OSPPRecoveryYTD = mdblOSPPRecoveryYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblOSPPRecoveryYTD = dblNewValue
		End Set
	End Property
	
	Public Property OSPPCompYTD() As Double
		Get
			OSPPCompYTD = mdblOSPPCompYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblOSPPCompYTD = dblNewValue
		End Set
	End Property
	
	Public Property ASPPRecoveryYTD() As Double
		Get
			ASPPRecoveryYTD = mdblASPPRecoveryYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblASPPRecoveryYTD = dblNewValue
		End Set
	End Property
	
	Public Property ASPPCompYTD() As Double
		Get
			ASPPCompYTD = mdblASPPCompYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblASPPCompYTD = dblNewValue
		End Set
	End Property
	
	Public Property SAPRecoveryYTD() As Double
		Get
			SAPRecoveryYTD = mdblSAPRecoveryYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblSAPRecoveryYTD = dblNewValue
		End Set
	End Property
	
	Public Property SAPCompYTD() As Double
		Get
			SAPCompYTD = mdblSAPCompYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblSAPCompYTD = dblNewValue
		End Set
	End Property
	
	Public Property CISDeductionsYTD() As Double
		Get
			CISDeductionsYTD = mdblCISDeductionsYTD
		End Get
		Set(ByVal dblNewValue As Double)
			' CIS deductions and NIC holiday totals are kept apart from the recovery and
			' compensation amounts; neither is added into another amount here.
			mdblCISDeductionsYTD = dblNewValue
		End Set
	End Property
	
	Public Property NICHolidayYTD() As Double
		Get
			NICHolidayYTD = mdblNICHolidayYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblNICHolidayYTD = dblNewValue
		End Set
	End Property
	
	Public Property RTIStatus() As String
		Get
			RTIStatus = mstrRTIStatus
		End Get
		Set(ByVal strNewValue As String)
			' Text is stored as given, including Nothing, with no trimming or case change, so
			' comparisons against these values depend on exactly what the caller wrote.
			mstrRTIStatus = strNewValue
			 End Set
	End Property
	
	Public Property RTISubmissionType() As String
		Get
			RTISubmissionType = mstrRTISubmissionType
		End Get
		Set(ByVal strNewValue As String)
			mstrRTISubmissionType = strNewValue
			 End Set
	End Property
	
	Public Property EPSInactivityDate() As Date
		Get
			EPSInactivityDate = mdtmEPSInactivityDate
		End Get
		Set(ByVal dtmNewValue As Date)
			' Because Date is a value type, assigning Nothing here stores Date.MinValue, so a
			' cleared date and a date that was never set look the same on read.
			mdtmEPSInactivityDate = dtmNewValue
		End Set
	End Property
	
	Public Property SHPPRecoveryYTD() As Double
		Get
			SHPPRecoveryYTD = mdblSHPPRecoveryYTD
		End Get
		Set(ByVal dblNewValue As Double)
			' Setting SHPPRecoveryYTD leaves SHPPCompYTD at its previous value, for example 0 on a
			' fresh instance, so callers must set both when both change.
			mdblSHPPRecoveryYTD = dblNewValue
		End Set
	End Property
	
	Public Property SHPPCompYTD() As Double
		Get
			SHPPCompYTD = mdblSHPPCompYTD
		End Get
		Set(ByVal dblNewValue As Double)
			mdblSHPPCompYTD = dblNewValue
		End Set
	End Property
End Class
