' Holds one addition or deduction record as a set of independent values: two integer keys,
' descriptive text, and a group of flags and settings that are all kept as strings. Each property
' is a plain Get/Set over its own private field. There is no parsing, validation or cross-field
' rule, so every value comes back exactly as written, and unset fields keep the type default.
Option Strict Off
Option Explicit On

Friend Class clsSourceAddDed
	
	'records
	'1. PK
	'2. Description
	'3. ShortDesc
	'4. Addition
	'5. Tax
	'6. NIC
	'7. Pension
	'8. Holiday
	'9. Grossup
	'10. Multiplier
	'11. OptionalRate
	'12. ReducingBalance
	'13. CarryForwardDeficit
	'14. PayslipPriority
	'15. BACSDeduction
	'16. HolidayCredits
	'17. HolidayPay
	
	Private Const mstr_MODULE_NAME As String = "clsSourceAddDed"
	
	''' <summary>
	''' Both keys are Integer and start at 0. PKAdditionDeductionQTAC is set separately and is never
	''' derived from PKAdditionDeduction.
	''' </summary>
	Private mlngPKAdditionDeduction As Integer
	Private mlngPKAdditionDeductionQTAC As Integer
    Private mstrDescription As String
    Private mstrShortDesc As String
    ''' <summary>
    ''' Addition and the flag fields that follow are Strings rather than Boolean, so any text is
    ''' accepted and its meaning is left to callers. An unset one returns Nothing, and calling an
    ''' instance member such as Trim on it throws NullReferenceException.
    ''' </summary>
    Private mstrAddition As String
    Private mstrTax As String
    Private mstrNIC As String
    Private mstrPension As String
    Private mstrHoliday As String
    Private mstrGrossUp As String
    ''' <summary>
    ''' Multiplier and OptionalRate are also text; any arithmetic needs a conversion by the caller,
    ''' and converting text that is not a number, for example with CDbl, throws
    ''' InvalidCastException.
    ''' </summary>
    Private mstrMultiplier As String
    Private mstrOptionalRate As String
    Private mstrReducingBalance As String
	Private mstrCarryForwardDeficit As String
    ''' <summary>
    ''' Because PayslipPriority is text, ordering records by it compares characters, so "10" sorts
    ''' before "9" unless a caller converts to a number first.
    ''' </summary>
    Private mstrPayslipPriority As String
    Private mstrBACSDeduction As String
    Private mstrHolidayCredits As String
    Private mstrHolidayPay As String
	''' <summary>
	''' Var, AttachableEarnings and QE are held in addition to the fields in the header list and
	''' behave the same way: plain strings with no checks.
	''' </summary>
	Private mstrVar As String
	Private mstrAttachableEarnings As String
	Private mstrQE As String
	
	Public Property Var() As String
		Get
			Var = mstrVar
		End Get
		Set(ByVal Value As String)
			mstrVar = Value
		End Set
	End Property
	
	Public Property AttachableEarnings() As String
		Get
			AttachableEarnings = mstrAttachableEarnings
		End Get
		Set(ByVal Value As String)
			mstrAttachableEarnings = Value
		End Set
	End Property
	
	Public Property PKAdditionDeduction() As Integer
		Get
			PKAdditionDeduction = mlngPKAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngPKAdditionDeduction = Value
		End Set
	End Property
	
	Public Property PKAdditionDeductionQTAC() As Integer
		Get
			PKAdditionDeductionQTAC = mlngPKAdditionDeductionQTAC
		End Get
		Set(ByVal Value As Integer)
			mlngPKAdditionDeductionQTAC = Value
		End Set
	End Property
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	
	Public Property ShortDesc() As String
		Get
			ShortDesc = mstrShortDesc
		End Get
		Set(ByVal Value As String)
			mstrShortDesc = Value
		End Set
	End Property
	
	Public Property Addition() As String
		Get
			Addition = mstrAddition
		End Get
		Set(ByVal Value As String)
			mstrAddition = Value
		End Set
	End Property
	
	Public Property Tax() As String
		Get
			Tax = mstrTax
		End Get
		Set(ByVal Value As String)
			mstrTax = Value
		End Set
	End Property
	
	Public Property NIC() As String
		Get
			NIC = mstrNIC
		End Get
		Set(ByVal Value As String)
			mstrNIC = Value
		End Set
	End Property
	
	Public Property Pension() As String
		Get
			Pension = mstrPension
		End Get
		Set(ByVal Value As String)
			mstrPension = Value
		End Set
	End Property
	
	Public Property Holiday() As String
		Get
			Holiday = mstrHoliday
		End Get
		Set(ByVal Value As String)
			mstrHoliday = Value
		End Set
	End Property
	
	Public Property Grossup() As String
		Get
			Grossup = mstrGrossUp
		End Get
		Set(ByVal Value As String)
			mstrGrossUp = Value
		End Set
	End Property
	
	Public Property Multiplier() As String
		Get
			Multiplier = mstrMultiplier
		End Get
		Set(ByVal Value As String)
			mstrMultiplier = Value
		End Set
	End Property
	
	Public Property OptionalRate() As String
		Get
			OptionalRate = mstrOptionalRate
		End Get
		Set(ByVal Value As String)
			mstrOptionalRate = Value
		End Set
	End Property
	
	Public Property ReducingBalance() As String
		Get
			ReducingBalance = mstrReducingBalance
		End Get
		Set(ByVal Value As String)
			mstrReducingBalance = Value
		End Set
	End Property
	
	Public Property CarryForwardDeficit() As String
		Get
			CarryForwardDeficit = mstrCarryForwardDeficit
		End Get
		Set(ByVal Value As String)
			mstrCarryForwardDeficit = Value
		End Set
	End Property
	
	Public Property PayslipPriority() As String
		Get
			PayslipPriority = mstrPayslipPriority
		End Get
		Set(ByVal Value As String)
			mstrPayslipPriority = Value
		End Set
	End Property
	
	Public Property BACSDeduction() As String
		Get
			BACSDeduction = mstrBACSDeduction
		End Get
		Set(ByVal Value As String)
			mstrBACSDeduction = Value
		End Set
	End Property
	
	Public Property HolidayCredits() As String
		Get
			HolidayCredits = mstrHolidayCredits
		End Get
		Set(ByVal Value As String)
			mstrHolidayCredits = Value
		End Set
	End Property
	
	Public Property HolidayPay() As String
		Get
			HolidayPay = mstrHolidayPay
		End Get
		Set(ByVal Value As String)
			mstrHolidayPay = Value
		End Set
	End Property
	
	Public Property QE() As String
		Get
			QE = mstrQE
		End Get
		Set(ByVal Value As String)
			mstrQE = Value
		End Set
	End Property
End Class
