''' <summary>
''' Carries one record as plain properties: an Integer primary key, StaffNo, and a run of text
''' fields such as TaxWM, GP, TaxGrs, NetPay and the HolidayCredits values. Each property reads and
''' writes its own private field with no parsing, checking or rounding, so whatever text is assigned
''' comes back unchanged, amounts included. clsSourceEmpBFs.Add creates instances and returns them
''' for the caller to fill.
''' </summary>
Friend Class clsSourceEmpBF
	Const mstr_MODULE_NAME As String = "clsSourceEmpBF"
	''' <summary>
	''' Defaults to 0 until it is set. Nothing here checks that it is unique or positive.
	''' </summary>
	Private mlngPKSourceEmployeeBF As Integer
	Public Property PKSourceEmployeeBF() As Integer
		Get
			PKSourceEmployeeBF = mlngPKSourceEmployeeBF
		End Get
		Set(ByVal value As Integer)
			mlngPKSourceEmployeeBF = value
		End Set
	End Property

	''' <summary>
	''' Like every String field here, it is Nothing until assigned. VB string comparison treats
	''' Nothing as equal to "", so a test for "" also catches a field that was never set.
	''' </summary>
	Private mstrStaffNo As String
	Public Property StaffNo() As String
		Get
			StaffNo = mstrStaffNo
		End Get
		Set(ByVal value As String)
			mstrStaffNo = value
		End Set
	End Property

	''' <summary>
	''' Amounts in this class are stored as text, so a value such as "12.50" keeps its exact form,
	''' and this class converts nothing to a number.
	''' </summary>
	Private mstrTaxWM As String
	Public Property TaxWM() As String
		Get
			TaxWM = mstrTaxWM
		End Get
		Set(ByVal value As String)
			mstrTaxWM = value
		End Set
	End Property

	Private mstrGP As String
	Public Property GP() As String
		Get
			GP = mstrGP
		End Get
		Set(ByVal value As String)
			mstrGP = value
		End Set
	End Property

	Private mstrTaxGrs As String
	Public Property TaxGrs() As String
		Get
			TaxGrs = mstrTaxGrs
		End Get
		Set(ByVal value As String)
			mstrTaxGrs = value
		End Set
	End Property

	Private mstrTax As String
	Public Property Tax() As String
		Get
			Tax = mstrTax
		End Get
		Set(ByVal value As String)
			mstrTax = value
		End Set
	End Property

	Private mstrNetPay As String
	Public Property NetPay() As String
		Get
			NetPay = mstrNetPay
		End Get
		Set(ByVal value As String)
			mstrNetPay = value
		End Set
	End Property

	''' <summary>
	''' Round is only a property name here; this class does no rounding.
	''' </summary>
	Private mstrRound As String
	Public Property Round() As String
		Get
			Round = mstrRound
		End Get
		Set(ByVal value As String)
			mstrRound = value
		End Set
	End Property

	Private mstrSSP As String
	Public Property SSP() As String
		Get
			SSP = mstrSSP
		End Get
		Set(ByVal value As String)
			mstrSSP = value
		End Set
	End Property

	Private mstrSMP As String
	Public Property SMP() As String
		Get
			SMP = mstrSMP
		End Get
		Set(ByVal value As String)
			mstrSMP = value
		End Set
	End Property

	''' <summary>
	''' Each reclaim field is kept separate from its base amount above it, and nothing here adds
	''' them together or ties one to the other.
	''' </summary>
	Private mstrSMPReclaim As String
	Public Property SMPReclaim() As String
		Get
			SMPReclaim = mstrSMPReclaim
		End Get
		Set(ByVal value As String)
			mstrSMPReclaim = value
		End Set
	End Property

	Private mstrSAP As String
	Public Property SAP() As String
		Get
			SAP = mstrSAP
		End Get
		Set(ByVal value As String)
			mstrSAP = value
		End Set
	End Property

	Private mstrSAPReclaim As String
	Public Property SAPReclaim() As String
		Get
			SAPReclaim = mstrSAPReclaim
		End Get
		Set(ByVal value As String)
			mstrSAPReclaim = value
		End Set
	End Property

	Private mstrOSPP As String
	Public Property OSPP() As String
		Get
			OSPP = mstrOSPP
		End Get
		Set(ByVal value As String)
			mstrOSPP = value
		End Set
	End Property
	Private mstrASPP As String
	Public Property ASPP() As String
		Get
			ASPP = mstrASPP
		End Get
		Set(ByVal value As String)
			mstrASPP = value
		End Set
	End Property

	Private mstrSHPP As String
	Public Property SHPP() As String
		Get
			SHPP = mstrSHPP
		End Get
		Set(ByVal value As String)
			mstrSHPP = value
		End Set
	End Property

	Private mstrOSPPReclaim As String
	Public Property OSPPReclaim() As String
		Get
			OSPPReclaim = mstrOSPPReclaim
		End Get
		Set(ByVal value As String)
			mstrOSPPReclaim = value
		End Set
	End Property

	Private mstrSHPPReclaim As String
	Public Property SHPPReclaim() As String
		Get
			SHPPReclaim = mstrSHPPReclaim
		End Get
		Set(ByVal value As String)
			mstrSHPPReclaim = value
		End Set
	End Property

	Private mstrASPPReclaim As String
	Public Property ASPPReclaim() As String
		Get
			ASPPReclaim = mstrASPPReclaim
		End Get
		Set(ByVal value As String)
			mstrASPPReclaim = value
		End Set
	End Property

	Private mstrSLoan As String
	Public Property SLoan() As String
		Get
			SLoan = mstrSLoan
		End Get
		Set(ByVal value As String)
			mstrSLoan = value
		End Set
	End Property

	Private mstrWFTC As String
	Public Property WFTC() As String
		Get
			WFTC = mstrWFTC
		End Get
		Set(ByVal value As String)
			mstrWFTC = value
		End Set
	End Property

	''' <summary>
	''' The three HolidayCredits values are independent strings; this class does not work out the
	''' taken or percentage figures from the accrued one.
	''' </summary>
	Private mstrHolidayCreditsAccrued As String
	Public Property HolidayCreditsAccrued() As String
		Get
			HolidayCreditsAccrued = mstrHolidayCreditsAccrued
		End Get
		Set(ByVal value As String)
			mstrHolidayCreditsAccrued = value
		End Set
	End Property

	Private mstrHolidayCreditsTaken As String
	Public Property HolidayCreditsTaken() As String
		Get
			HolidayCreditsTaken = mstrHolidayCreditsTaken
		End Get
		Set(ByVal value As String)
			mstrHolidayCreditsTaken = value
		End Set
	End Property

	''' <summary>
	''' A percentage is stored as whatever text the caller passes, for example "8.33" or "8.33%",
	''' with no check of its form or range.
	''' </summary>
	Private mstrHolidayCreditsGPPerc As String
	Public Property HolidayCreditsGPPerc() As String
		Get
			HolidayCreditsGPPerc = mstrHolidayCreditsGPPerc
		End Get
		Set(ByVal value As String)
			mstrHolidayCreditsGPPerc = value
		End Set
	End Property
	'------------------------------------------------------------------------
End Class
