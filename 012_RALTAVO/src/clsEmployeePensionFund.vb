''' <summary>
''' Holds one employee pension fund record as private fields, each exposed by a public read/write
''' property that returns or overwrites its field with no validation, conversion or cross-field
''' check. clsEmployeePensionFunds.Add creates instances of this class with New, stores them in its
''' collection and returns them, so a caller fills these properties after adding. Nothing here
''' relates one field to another, so any rule tying a flag to its value, or a key to another record,
''' has to be kept by the code that sets them. The ProgId attribute gives the class the stated COM
''' identifier, and COM clients that create it by name depend on that string.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeePensionFund")> Public Class clsEmployeePensionFund

	Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFund"

	''' <summary>
	''' Long is 64-bit in Visual Basic, and every key and number field reads 0 until set, so an
	''' unfilled record reports 0 for PKEmployeePensionFund and for each FK field.
	''' </summary>
	Private mlngPKEmployeePensionFund As Long
	Private mlngFKEmployee As Long
	Private mlngFKPensionFund As Long
	Private mlngFKLUPensionSchemeType As Long
	''' <summary>
	''' Strings start as Nothing, not as an empty string, until a value is assigned.
	''' </summary>
	Private mstrEmployeeSchemeRef As String
	''' <summary>
	''' MPEE and MPER are Doubles stored exactly as passed, with no rounding or range check applied
	''' here.
	''' </summary>
	Private mdblMPEE As Double
	Private mdblMPER As Double
	Private mblnMainPension As Boolean
	''' <summary>
	''' The percentage flags and EePercent/ErPercent are separate fields: setting EmployeePercentage
	''' True leaves EePercent at whatever it held, which is 0 on a new object.
	''' </summary>
	Private mblnEmployeePercentage As Boolean
	Private mblnEmployerPercentage As Boolean
	Private mdblEePercent As Double
	Private mdblErPercent As Double
	Private mblnLimits As Boolean
	Private mblnEmployerPaysEeNIRebate As Boolean
	Private mlngPenNo As Long
	Private mblnOptedOut As Boolean
	Private mblnAEPension As Boolean
	''' <summary>
	''' Date is a value type, so an unset PensionEndDate reads as Date.MinValue, not Nothing, and
	''' cannot be told apart from one explicitly set to that value.
	''' </summary>
	Private mdtmPensionEndDate As Date
	Private mblnEeAVCPercentage As Boolean
	Private mdblEmpAVCValue As Double
	Private mdblEEPerAVCValue As Double
	Private mblnDBTransitionalPeriod As Boolean
	Private mblnSalaryExchange As Boolean
	Private mdblErNICReinvestment As Double
	''' <summary>
	''' OptIn is a Long, not a Boolean, so it can carry more than two states, and any Long is
	''' accepted.
	''' </summary>
	Private mlngOptIn As Long
	Private mlngFKAEGroup As Long
	Private mlngFKPaymentSource As Long
	''' <summary>
	''' The enm fields are plain Longs, not an Enum type, so the compiler checks no value range and
	''' any number is stored.
	''' </summary>
	Private mlngenmPostponementState As Long
	''' <summary>
	''' WPKEmployeePensionFund is kept apart from PKEmployeePensionFund, and setting either leaves
	''' the other unchanged.
	''' </summary>
	Private mlngWPKEmployeePensionFund As Long
	Private mlngenmPortalRowStatus As Long

	''' <summary>
	''' Each getter returns by assigning to the property's own name, the Visual Basic
	''' function-return form, and each setter simply overwrites the backing field.
	''' </summary>
	Public Property PKEmployeePensionFund() As Long
		Get
			PKEmployeePensionFund = mlngPKEmployeePensionFund
		End Get
		Set(ByVal Value As Long)
			mlngPKEmployeePensionFund = Value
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
	Public Property FKPensionFund() As Long
		Get
			FKPensionFund = mlngFKPensionFund
		End Get
		Set(ByVal Value As Long)
			mlngFKPensionFund = Value
		End Set
	End Property
	Public Property FKLUPensionSchemeType() As Long
		Get
			FKLUPensionSchemeType = mlngFKLUPensionSchemeType
		End Get
		Set(ByVal Value As Long)
			mlngFKLUPensionSchemeType = Value
		End Set
	End Property
	Public Property EmployeeSchemeRef() As String
		Get
			EmployeeSchemeRef = mstrEmployeeSchemeRef
		End Get
		Set(ByVal Value As String)
			mstrEmployeeSchemeRef = Value
		End Set
	End Property
	Public Property MPEE() As Double
		Get
			MPEE = mdblMPEE
		End Get
		Set(ByVal Value As Double)
			mdblMPEE = Value
		End Set
	End Property
	Public Property MPER() As Double
		Get
			MPER = mdblMPER
		End Get
		Set(ByVal Value As Double)
			mdblMPER = Value
		End Set
	End Property
	Public Property MainPension() As Boolean
		Get
			MainPension = mblnMainPension
		End Get
		Set(ByVal Value As Boolean)
			mblnMainPension = Value
		End Set
	End Property
	Public Property EmployeePercentage() As Boolean
		Get
			EmployeePercentage = mblnEmployeePercentage
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeePercentage = Value
		End Set
	End Property
	Public Property EmployerPercentage() As Boolean
		Get
			EmployerPercentage = mblnEmployerPercentage
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployerPercentage = Value
		End Set
	End Property
	Public Property EePercent() As Double
		Get
			EePercent = mdblEePercent
		End Get
		Set(ByVal Value As Double)
			mdblEePercent = Value
		End Set
	End Property
	Public Property ErPercent() As Double
		Get
			ErPercent = mdblErPercent
		End Get
		Set(ByVal Value As Double)
			mdblErPercent = Value
		End Set
	End Property
	Public Property Limits() As Boolean
		Get
			Limits = mblnLimits
		End Get
		Set(ByVal Value As Boolean)
			mblnLimits = Value
		End Set
	End Property
	Public Property EmployerPaysEeNIRebate() As Boolean
		Get
			EmployerPaysEeNIRebate = mblnEmployerPaysEeNIRebate
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployerPaysEeNIRebate = Value
		End Set
	End Property
	Public Property PenNo() As Long
		Get
			PenNo = mlngPenNo
		End Get
		Set(ByVal Value As Long)
			mlngPenNo = Value
		End Set
	End Property
	Public Property OptedOut() As Boolean
		Get
			OptedOut = mblnOptedOut
		End Get
		Set(ByVal Value As Boolean)
			mblnOptedOut = Value
		End Set
	End Property
	Public Property AEPension() As Boolean
		Get
			AEPension = mblnAEPension
		End Get
		Set(ByVal Value As Boolean)
			mblnAEPension = Value
		End Set
	End Property
	''' <summary>
	''' Passing Nothing for a Date parameter yields Date.MinValue in Visual Basic, so clearing the
	''' end date that way stores Date.MinValue.
	''' </summary>
	Public Property PensionEndDate() As Date
		Get
			PensionEndDate = mdtmPensionEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmPensionEndDate = Value
		End Set
	End Property
	Public Property EeAVCPercentage() As Boolean
		Get
			EeAVCPercentage = mblnEeAVCPercentage
		End Get
		Set(ByVal Value As Boolean)
			mblnEeAVCPercentage = Value
		End Set
	End Property
	Public Property EmpAVCValue() As Double
		Get
			EmpAVCValue = mdblEmpAVCValue
		End Get
		Set(ByVal Value As Double)
			mdblEmpAVCValue = Value
		End Set
	End Property
	Public Property EEPerAVCValue() As Double
		Get
			EEPerAVCValue = mdblEEPerAVCValue
		End Get
		Set(ByVal Value As Double)
			mdblEEPerAVCValue = Value
		End Set
	End Property
	Public Property DBTransitionalPeriod() As Boolean
		Get
			DBTransitionalPeriod = mblnDBTransitionalPeriod
		End Get
		Set(ByVal Value As Boolean)
			mblnDBTransitionalPeriod = Value
		End Set
	End Property
	Public Property SalaryExchange() As Boolean
		Get
			SalaryExchange = mblnSalaryExchange
		End Get
		Set(ByVal Value As Boolean)
			mblnSalaryExchange = Value
		End Set
	End Property
	Public Property ErNICReinvestment() As Double
		Get
			ErNICReinvestment = mdblErNICReinvestment
		End Get
		Set(ByVal Value As Double)
			mdblErNICReinvestment = Value
		End Set
	End Property
	Public Property OptIn() As Long
		Get
			OptIn = mlngOptIn
		End Get
		Set(ByVal Value As Long)
			mlngOptIn = Value
		End Set
	End Property
	Public Property FKAEGroup() As Long
		Get
			FKAEGroup = mlngFKAEGroup
		End Get
		Set(ByVal Value As Long)
			mlngFKAEGroup = Value
		End Set
	End Property
	Public Property FKPaymentSource() As Long
		Get
			FKPaymentSource = mlngFKPaymentSource
		End Get
		Set(ByVal Value As Long)
			mlngFKPaymentSource = Value
		End Set
	End Property
	Public Property enmPostponementState() As Long
		Get
			enmPostponementState = mlngenmPostponementState
		End Get
		Set(ByVal Value As Long)
			mlngenmPostponementState = Value
		End Set
	End Property
	Public Property WPKEmployeePensionFund() As Long
		Get
			WPKEmployeePensionFund = mlngWPKEmployeePensionFund
		End Get
		Set(ByVal Value As Long)
			mlngWPKEmployeePensionFund = Value
		End Set
	End Property
	Public Property enmPortalRowStatus() As Long
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Long)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
End Class
