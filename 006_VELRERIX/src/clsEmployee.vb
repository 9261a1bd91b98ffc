''' <summary>
''' Holds one employee record in memory as a flat set of values: keys to related records, personal
''' and contact details, tax, pay, holiday, submission-status and pension-related values, each kept
''' in a private field behind a public read/write property. Each getter returns its own field and
''' each setter stores its argument exactly as given, with no checks, conversions or effects on any
''' other field, so calls can come in any order and related values agree only if callers set them
''' together. Fields start at their type defaults: 0 for Long and Double, False for Boolean,
''' Date.MinValue for Date and Nothing for String. The nested enums name numeric codes, but the
''' properties that hold those codes are typed Long, so they accept any number and callers convert
''' to and from the enum themselves.
''' </summary>
Public Class clsEmployee
	Private Const mstr_MODULE_NAME As String = "clsEmployee"

	' Other names that callers use for the values stored in the properties below.
	Public Enum Genders
		''' <summary>
		''' Genders.Male and GenderEnum.enumMale have the same number, so a Gender set through
		''' either enum compares equal to both, and CType(Gender, Genders) turns the stored Long
		''' back into a named member.
		''' </summary>
		Male = qgGenderEnum.qgGenderMale
		Female = qgGenderEnum.qgGenderFemale
	End Enum

	''' <summary>
	''' Same two values as Genders under different names; both widen implicitly to Long, so either
	''' can be used to set or test Gender, e.g. If Gender = GenderEnum.enumFemale.
	''' </summary>
	Public Enum GenderEnum
		enumMale = qgGenderEnum.qgGenderMale
		enumFemale = qgGenderEnum.qgGenderFemale
	End Enum

	''' <summary>
	''' Four members, each equal to a qgMaritalStatusEnum value; MaritalStatus is a Long, so a
	''' number outside these four is stored without complaint and converts back to an enum value
	''' with no name.
	''' </summary>
	Public Enum MaritalStatuses
		qgSingle = qgMaritalStatusEnum.qgMaritalStatusSingle
		qgMarried = qgMaritalStatusEnum.qgMaritalStatusMarried
		qgWidowed = qgMaritalStatusEnum.qgMaritalStatusWidowed
		qgDivorced = qgMaritalStatusEnum.qgMaritalStatusDivorced
	End Enum

	''' <summary>
	''' Mirrors qgBusinessType one to one for the BusinessType property; VB matches identifiers
	''' without regard to case, but ToString returns each member name as declared, e.g.
	''' "Qgsoletrader".
	''' </summary>
	Public Enum BusinessTypes
		Qgsoletrader = qgBusinessType.qgBusinessTypeSoleTrader
		QgPartnership = qgBusinessType.qgBusinessTypePartnership
		QgLimitedCompany = qgBusinessType.qgBusinessTypeLimitedCompany
		QgMatrix = qgBusinessType.qgBusinessTypeMatrix
	End Enum

	' PaymentType: 0 salary, 1 additional payment (the import's N / Y).
	Public Enum PaymentTypes
		qgSalary = 0
		qgAdditional = 1
	End Enum

	' CalculationType as the VP import file codes it: 0 table, 1 cumulative P45, 3 non-cumulative.
	Public Enum VPCalculationTypes
		qgTable = 0
		qgCumP45 = 1
		''' <summary>
		''' Value 3, not 2, so code that treats these members as consecutive numbers, or loops from
		''' 0 to the member count, misses this one.
		''' </summary>
		qgNonCumulative = 3
	End Enum

	''' <summary>
	''' Three members taken from qgPayStatus; LastPayStatus holds one of them as a Long, and no
	''' member of this class reads it.
	''' </summary>
	Public Enum LastPayStatusEnum
		qgEmplDormant = qgPayStatus.qgEmplDormant
		qgEmplPaidPartWeek = qgPayStatus.qgEmplPaidPartWeek
		qgEmplVariableAmounts = qgPayStatus.qgEmplVariableAmounts
	End Enum


	''' <summary>
	''' Starts at 0; the class never assigns a key itself, so a 0 here cannot tell an object that
	''' was never given a key from one explicitly set to 0.
	''' </summary>
	Public Property PKEmployee() As Long
		Get
			' Assigning to the property name sets the getter's return value and the getter ends
			' straight after, so this has the same effect as Return; every getter in the class
			' uses this form.
			PKEmployee = mlngPKEmployee
		End Get

		Set(ByVal Value As Long)
			mlngPKEmployee = Value
		End Set
	End Property
	''' <summary>
	''' Declared after the property that reads it; VB binds class members regardless of their order
	''' in the file, so each backing field can sit below its accessors.
	''' </summary>
	Private mlngPKEmployee As Long

	''' <summary>
	''' A plain Long copied in and out; nothing here checks that the number matches any existing
	''' company record.
	''' </summary>
	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get

		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property
	Private mlngFKCompany As Long

	''' <summary>
	''' Independent of every other key in the class; setting it alters no other field, so a bank
	''' account key that belongs to a different company is stored as given.
	''' </summary>
	Public Property FKBankAccount() As Long
		Get
			FKBankAccount = mlngFKBankAccount
		End Get

		Set(ByVal Value As Long)
			mlngFKBankAccount = Value
		End Set
	End Property
	Private mlngFKBankAccount As Long

	''' <summary>
	''' Division, department and location keys are three separate Longs; changing one leaves the
	''' other two as they were, so keeping them consistent with each other is left to callers.
	''' </summary>
	Public Property FKDivision() As Long
		Get
			FKDivision = mlngFKDivision
		End Get

		Set(ByVal Value As Long)
			mlngFKDivision = Value
		End Set
	End Property
	Private mlngFKDivision As Long

	Public Property FKDepartment() As Long
		Get
			FKDepartment = mlngFKDepartment
		End Get

		Set(ByVal Value As Long)
			mlngFKDepartment = Value
		End Set
	End Property
	Private mlngFKDepartment As Long

	Public Property FKLocation() As Long
		Get
			FKLocation = mlngFKLocation
		End Get

		Set(ByVal Value As Long)
			mlngFKLocation = Value
		End Set
	End Property
	Private mlngFKLocation As Long

	''' <summary>
	''' Holds a number, not title text; Salutation is a separate String and neither setter updates
	''' the other.
	''' </summary>
	Public Property FKLUTitle() As Long
		Get
			FKLUTitle = mlngFKLUTitle
		End Get

		Set(ByVal Value As Long)
			mlngFKLUTitle = Value
		End Set
	End Property
	Private mlngFKLUTitle As Long

	''' <summary>
	''' Setting a new value here does not raise NICodeChanged; that flag changes only when its own
	''' setter is called.
	''' </summary>
	Public Property FKLUNICode() As Long
		Get
			FKLUNICode = mlngFKLUNICode
		End Get

		Set(ByVal Value As Long)
			mlngFKLUNICode = Value
		End Set
	End Property
	Private mlngFKLUNICode As Long

	Public Property FKLUPayrollStatus() As Long
		Get
			FKLUPayrollStatus = mlngFKLUPayrollStatus
		End Get

		Set(ByVal Value As Long)
			mlngFKLUPayrollStatus = Value
		End Set
	End Property
	Private mlngFKLUPayrollStatus As Long

	Public Property FKLUPaymentMethod() As Long
		Get
			FKLUPaymentMethod = mlngFKLUPaymentMethod
		End Get

		Set(ByVal Value As Long)
			mlngFKLUPaymentMethod = Value
		End Set
	End Property
	Private mlngFKLUPaymentMethod As Long

	''' <summary>
	''' A Long key like the other FKLU properties, starting at 0 until assigned.
	''' </summary>
	Public Property FKLUVPDBName() As Long
		Get
			FKLUVPDBName = mlngFKLUVPDBName
		End Get

		Set(ByVal Value As Long)
			mlngFKLUVPDBName = Value
		End Set
	End Property
	Private mlngFKLUVPDBName As Long

	''' <summary>
	''' Separate from Locked, LockedDate and LockedBy; setting RecLock to True leaves those three
	''' unchanged.
	''' </summary>
	Public Property RecLock() As Boolean
		Get
			RecLock = mblnRecLock
		End Get

		Set(ByVal Value As Boolean)
			mblnRecLock = Value
		End Set
	End Property
	Private mblnRecLock As Boolean

	''' <summary>
	''' Starts False; no member of this class reads it or switches behaviour on it.
	''' </summary>
	Public Property QPayMode() As Boolean
		Get
			QPayMode = mblnQPayMode
		End Get

		Set(ByVal Value As Boolean)
			mblnQPayMode = Value
		End Set
	End Property
	Private mblnQPayMode As Boolean

	''' <summary>
	''' Starts as Nothing, not an empty string, so StaffNo.Length or StaffNo.Trim() on an object
	''' whose StaffNo was never set throws NullReferenceException, while Len(StaffNo) returns 0.
	''' </summary>
	Public Property StaffNo() As String
		Get
			StaffNo = mstrStaffNo
		End Get

		Set(ByVal Value As String)
			mstrStaffNo = Value
		End Set
	End Property
	Private mstrStaffNo As String

	''' <summary>
	''' Stored as text with no format or length check.
	''' </summary>
	Public Property CostCode() As String
		Get
			CostCode = mstrCostCode
		End Get

		Set(ByVal Value As String)
			mstrCostCode = Value
		End Set
	End Property
	Private mstrCostCode As String

	''' <summary>
	''' Stored exactly as given, with no trimming or case change, so "abc " and "abc" compare
	''' unequal with = under the default binary comparison.
	''' </summary>
	Public Property Surname() As String
		Get
			Surname = mstrSurname
		End Get

		Set(ByVal Value As String)
			mstrSurname = Value
		End Set
	End Property
	Private mstrSurname As String

	''' <summary>
	''' Independent of Surname and Salutation; nothing here builds a full name from the parts.
	''' </summary>
	Public Property Forenames() As String
		Get
			Forenames = mstrForenames
		End Get

		Set(ByVal Value As String)
			mstrForenames = Value
		End Set
	End Property
	Private mstrForenames As String

	Public Property Salutation() As String
		Get
			Salutation = mstrSalutation
		End Get

		Set(ByVal Value As String)
			mstrSalutation = Value
		End Set
	End Property
	Private mstrSalutation As String

	''' <summary>
	''' A Long rather than an enum, so Gender = 5 is accepted; tests such as If Gender =
	''' Genders.Male work because the enum widens to Long.
	''' </summary>
	Public Property Gender() As Long
		Get
			Gender = mlngGender
		End Get

		Set(ByVal Value As Long)
			mlngGender = Value
		End Set
	End Property
	Private mlngGender As Long

	''' <summary>
	''' No format check, so any text, including Nothing, is kept.
	''' </summary>
	Public Property EmailAddress() As String
		Get
			EmailAddress = mstrEmailAddress
		End Get

		Set(ByVal Value As String)
			mstrEmailAddress = Value
		End Set
	End Property
	Private mstrEmailAddress As String

	''' <summary>
	''' Four separate address lines; nothing shifts a later line up when an earlier one is left as
	''' Nothing.
	''' </summary>
	Public Property Address1() As String
		Get
			Address1 = mstrAddress1
		End Get

		Set(ByVal Value As String)
			mstrAddress1 = Value
		End Set
	End Property
	Private mstrAddress1 As String

	Public Property Address2() As String
		Get
			Address2 = mstrAddress2
		End Get

		Set(ByVal Value As String)
			mstrAddress2 = Value
		End Set
	End Property
	Private mstrAddress2 As String

	Public Property Address3() As String
		Get
			Address3 = mstrAddress3
		End Get

		Set(ByVal Value As String)
			mstrAddress3 = Value
		End Set
	End Property
	Private mstrAddress3 As String

	Public Property Address4() As String
		Get
			Address4 = mstrAddress4
		End Get

		Set(ByVal Value As String)
			mstrAddress4 = Value
		End Set
	End Property
	Private mstrAddress4 As String

	''' <summary>
	''' Kept as given, with no spacing or case normalisation.
	''' </summary>
	Public Property Postcode() As String
		Get
			Postcode = mstrPostcode
		End Get

		Set(ByVal Value As String)
			mstrPostcode = Value
		End Set
	End Property
	Private mstrPostcode As String

	Public Property PhoneNumber() As String
		Get
			PhoneNumber = mstrPhoneNumber
		End Get

		Set(ByVal Value As String)
			mstrPhoneNumber = Value
		End Set
	End Property
	Private mstrPhoneNumber As String

	''' <summary>
	''' Starts at 0; whether 0 is one of the MaritalStatuses members depends on the numbers in
	''' qgMaritalStatusEnum.
	''' </summary>
	Public Property MaritalStatus() As Long
		Get
			MaritalStatus = mlngMaritalStatus
		End Get

		Set(ByVal Value As Long)
			mlngMaritalStatus = Value
		End Set
	End Property
	Private mlngMaritalStatus As Long

	''' <summary>
	''' A never-assigned Date equals Date.MinValue, which also compares equal to Nothing, so If DOB
	''' = Nothing tests for an unset value; age arithmetic on that default gives a very large age.
	''' </summary>
	Public Property DOB() As Date
		Get
			DOB = mdtmDOB
		End Get

		Set(ByVal Value As Date)
			mdtmDOB = Value
		End Set
	End Property
	Private mdtmDOB As Date

	''' <summary>
	''' No check that JoinDate is before LeaveDate or after DOB; each date is stored on its own.
	''' </summary>
	Public Property JoinDate() As Date
		Get
			JoinDate = mdtmJoinDate
		End Get

		Set(ByVal Value As Date)
			mdtmJoinDate = Value
		End Set
	End Property
	Private mdtmJoinDate As Date

	''' <summary>
	''' An unset LeaveDate sits at Date.MinValue, which is earlier than any real join date, so a
	''' test like LeaveDate &gt; JoinDate is False both for unset values and for genuinely reversed
	''' dates.
	''' </summary>
	Public Property LeaveDate() As Date
		Get
			LeaveDate = mdtmLeaveDate
		End Get

		Set(ByVal Value As Date)
			mdtmLeaveDate = Value
		End Set
	End Property
	Private mdtmLeaveDate As Date

	''' <summary>
	''' Setting Director to False leaves DirectorDate unchanged, so a past date can remain next to a
	''' False flag.
	''' </summary>
	Public Property Director() As Boolean
		Get
			Director = mblnDirector
		End Get

		Set(ByVal Value As Boolean)
			mblnDirector = Value
		End Set
	End Property
	Private mblnDirector As Boolean

	Public Property DirectorDate() As Date
		Get
			DirectorDate = mdtmDirectorDate
		End Get

		Set(ByVal Value As Date)
			mdtmDirectorDate = Value
		End Set
	End Property
	Private mdtmDirectorDate As Date

	''' <summary>
	''' Not tied to Director; this flag and ClearDirectorBFNI can be True while Director is False.
	''' </summary>
	Public Property ApplyDirectorNIRules() As Boolean
		Get
			ApplyDirectorNIRules = mblnApplyDirectorNIRules
		End Get

		Set(ByVal Value As Boolean)
			mblnApplyDirectorNIRules = Value
		End Set
	End Property
	Private mblnApplyDirectorNIRules As Boolean

	Public Property ClearDirectorBFNI() As Boolean
		Get
			ClearDirectorBFNI = mblnClearDirectorBFNI
		End Get

		Set(ByVal Value As Boolean)
			mblnClearDirectorBFNI = Value
		End Set
	End Property
	Private mblnClearDirectorBFNI As Boolean

	''' <summary>
	''' Text kept as typed; nothing here parses it, and setting NewTaxCode never replaces it.
	''' </summary>
	Public Property CurTaxCode() As String
		Get
			CurTaxCode = mstrCurTaxCode
		End Get

		Set(ByVal Value As String)
			mstrCurTaxCode = Value
		End Set
	End Property
	Private mstrCurTaxCode As String

	''' <summary>
	''' A Boolean, while CalculationType holds a numeric code; neither is derived from the other, so
	''' CalculationType = 3 alongside CumulativeTaxBasis = True is stored as is.
	''' </summary>
	Public Property CumulativeTaxBasis() As Boolean
		Get
			CumulativeTaxBasis = mblnCumulativeTaxBasis
		End Get

		Set(ByVal Value As Boolean)
			mblnCumulativeTaxBasis = Value
		End Set
	End Property
	Private mblnCumulativeTaxBasis As Boolean

	''' <summary>
	''' Example: CalculationType = VPCalculationTypes.qgCumP45 stores 1, and CType(CalculationType,
	''' VPCalculationTypes) returns qgCumP45; a stored 2 converts to an unnamed value.
	''' </summary>
	Public Property CalculationType() As Long
		Get
			CalculationType = mlngCalculationType
		End Get

		Set(ByVal Value As Long)
			mlngCalculationType = Value
		End Set
	End Property
	Private mlngCalculationType As Long

	''' <summary>
	''' No format or checksum test; the string is kept exactly as assigned.
	''' </summary>
	Public Property NINumber() As String
		Get
			NINumber = mstrNINumber
		End Get

		Set(ByVal Value As String)
			mstrNINumber = Value
		End Set
	End Property
	Private mstrNINumber As String

	''' <summary>
	''' Independent Boolean; no other field changes when it is set.
	''' </summary>
	Public Property NIHoliday() As Boolean
		Get
			NIHoliday = mblnNIHoliday
		End Get

		Set(ByVal Value As Boolean)
			mblnNIHoliday = Value
		End Set
	End Property
	Private mblnNIHoliday As Boolean

	Public Property NICodeChanged() As Boolean
		Get
			NICodeChanged = mblnNICodeChanged
		End Get

		Set(ByVal Value As Boolean)
			mblnNICodeChanged = Value
		End Set
	End Property
	Private mblnNICodeChanged As Boolean

	''' <summary>
	''' The three ProRata properties are set separately; turning this flag on supplies no
	''' calculation type or day count.
	''' </summary>
	Public Property ProRataFirstPayment() As Boolean
		Get
			ProRataFirstPayment = mblnProRataFirstPayment
		End Get

		Set(ByVal Value As Boolean)
			mblnProRataFirstPayment = Value
		End Set
	End Property
	Private mblnProRataFirstPayment As Boolean

	''' <summary>
	''' A Long with no range check, so any number is accepted as the calculation type.
	''' </summary>
	Public Property ProRataCalculationType() As Long
		Get
			ProRataCalculationType = mlngProRataCalculationType
		End Get

		Set(ByVal Value As Long)
			mlngProRataCalculationType = Value
		End Set
	End Property
	Private mlngProRataCalculationType As Long

	''' <summary>
	''' A Double, so fractional values such as 2.5 fit; nothing bounds it to a period length or
	''' rejects negatives.
	''' </summary>
	Public Property ProRataDaysWorked() As Double
		Get
			ProRataDaysWorked = mdblProRataDaysWorked
		End Get

		Set(ByVal Value As Double)
			mdblProRataDaysWorked = Value
		End Set
	End Property
	Private mdblProRataDaysWorked As Double

	''' <summary>
	''' Double arithmetic is binary, e.g. 0.1 + 0.2 gives 0.30000000000000004, so money sums built
	''' from these fields need rounding such as Math.Round(x, 2) before display or equality tests.
	''' </summary>
	Public Property PayRate() As Double
		Get
			PayRate = mdblPayRate
		End Get

		Set(ByVal Value As Double)
			mdblPayRate = Value
		End Set
	End Property
	Private mdblPayRate As Double

	''' <summary>
	''' Setting Salaried does not choose between PayRate and Salary, and nothing derives one of
	''' those from the other.
	''' </summary>
	Public Property Salaried() As Boolean
		Get
			Salaried = mblnSalaried
		End Get

		Set(ByVal Value As Boolean)
			mblnSalaried = Value
		End Set
	End Property
	Private mblnSalaried As Boolean

	''' <summary>
	''' Starts at Date.MinValue; no member here advances or compares it.
	''' </summary>
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get

		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	Private mdtmPayDate As Date

	''' <summary>
	''' A Double, so part hours such as 37.5 fit; NormalHoursWorked holds text separately and the
	''' two are never synchronised.
	''' </summary>
	Public Property StdHours() As Double
		Get
			StdHours = mdblStdHours
		End Get

		Set(ByVal Value As Double)
			mdblStdHours = Value
		End Set
	End Property
	Private mdblStdHours As Double

	''' <summary>
	''' Independent of StdHours; nothing here computes overtime from the flag.
	''' </summary>
	Public Property PayOvertime() As Boolean
		Get
			PayOvertime = mblnPayOvertime
		End Get

		Set(ByVal Value As Boolean)
			mblnPayOvertime = Value
		End Set
	End Property
	Private mblnPayOvertime As Boolean

	''' <summary>
	''' Turning this on does not fill StudentLoanStartDate, and turning it off does not fill
	''' SLoanStopDate; each date has its own setter.
	''' </summary>
	Public Property StudentLoan() As Boolean
		Get
			StudentLoan = mblnStudentLoan
		End Get

		Set(ByVal Value As Boolean)
			mblnStudentLoan = Value
		End Set
	End Property
	Private mblnStudentLoan As Boolean

	''' <summary>
	''' Period numbers are plain Longs with no range check, so 0, negatives or values beyond a
	''' year's periods are stored as given.
	''' </summary>
	Public Property CurTaxPeriodWM() As Long
		Get
			CurTaxPeriodWM = mlngCurTaxPeriodWM
		End Get

		Set(ByVal Value As Long)
			mlngCurTaxPeriodWM = Value
		End Set
	End Property
	Private mlngCurTaxPeriodWM As Long

	Public Property CurTaxAtWM() As Long
		Get
			CurTaxAtWM = mlngCurTaxAtWM
		End Get

		Set(ByVal Value As Long)
			mlngCurTaxAtWM = Value
		End Set
	End Property
	Private mlngCurTaxAtWM As Long

	''' <summary>
	''' Nothing ties LastPayWM to CurTaxPeriodWM, so a last-paid period later than the current one
	''' is kept without complaint.
	''' </summary>
	Public Property LastPayWM() As Long
		Get
			LastPayWM = mlngLastPayWM
		End Get

		Set(ByVal Value As Long)
			mlngLastPayWM = Value
		End Set
	End Property
	Private mlngLastPayWM As Long

	Public Property LastTaxWM() As Long
		Get
			LastTaxWM = mlngLastTaxWM
		End Get

		Set(ByVal Value As Long)
			mlngLastTaxWM = Value
		End Set
	End Property
	Private mlngLastTaxWM As Long

	''' <summary>
	''' CType(LastPayStatus, LastPayStatusEnum).ToString gives the member name, or just the digits
	''' when the stored number matches none of the three members.
	''' </summary>
	Public Property LastPayStatus() As Long
		Get
			LastPayStatus = mlngLastPayStatus
		End Get

		Set(ByVal Value As Long)
			mlngLastPayStatus = Value
		End Set
	End Property
	Private mlngLastPayStatus As Long

	''' <summary>
	''' Independent of SSPStartDate and SSPQualifyingDays; setting it False leaves those values in
	''' place.
	''' </summary>
	Public Property SSPAllowed() As Boolean
		Get
			SSPAllowed = mblnSSPAllowed
		End Get

		Set(ByVal Value As Boolean)
			mblnSSPAllowed = Value
		End Set
	End Property
	Private mblnSSPAllowed As Boolean

	Public Property SSPStartDate() As Date
		Get
			SSPStartDate = mdtmSSPStartDate
		End Get

		Set(ByVal Value As Date)
			mdtmSSPStartDate = Value
		End Set
	End Property
	Private mdtmSSPStartDate As Date

	''' <summary>
	''' Whole number with no upper limit; nothing relates it to a week's length.
	''' </summary>
	Public Property SSPQualifyingDays() As Long
		Get
			SSPQualifyingDays = mlngSSPQualifyingDays
		End Get

		Set(ByVal Value As Long)
			mlngSSPQualifyingDays = Value
		End Set
	End Property
	Private mlngSSPQualifyingDays As Long

	''' <summary>
	''' Only a Boolean; it does not convert HolsAllowance or HolsTaken between units.
	''' </summary>
	Public Property HolidayHours() As Boolean
		Get
			HolidayHours = mblnHolidayHours
		End Get

		Set(ByVal Value As Boolean)
			mblnHolidayHours = Value
		End Set
	End Property
	Private mblnHolidayHours As Boolean

	''' <summary>
	''' No check that HolsTaken stays within HolsAllowance: with 20 allowed and 22 taken,
	''' HolsAllowance - HolsTaken gives -2.
	''' </summary>
	Public Property HolsAllowance() As Double
		Get
			HolsAllowance = mdblHolsAllowance
		End Get

		Set(ByVal Value As Double)
			mdblHolsAllowance = Value
		End Set
	End Property
	Private mdblHolsAllowance As Double

	Public Property HolsTaken() As Double
		Get
			HolsTaken = mdblHolsTaken
		End Get

		Set(ByVal Value As Double)
			mdblHolsTaken = Value
		End Set
	End Property
	Private mdblHolsTaken As Double

	''' <summary>
	''' A Double held as given, with no range check on its value.
	''' </summary>
	Public Property HolidayGPPer() As Double
		Get
			HolidayGPPer = mdblHolidayGPPer
		End Get

		Set(ByVal Value As Double)
			mdblHolidayGPPer = Value
		End Set
	End Property
	Private mdblHolidayGPPer As Double

	''' <summary>
	''' Independent Boolean, starting False.
	''' </summary>
	Public Property PensWks() As Boolean
		Get
			PensWks = mblnPensWks
		End Get

		Set(ByVal Value As Boolean)
			mblnPensWks = Value
		End Set
	End Property
	Private mblnPensWks As Boolean

	''' <summary>
	''' P45GP and P45Tax are separate Doubles; nothing here checks one against the other.
	''' </summary>
	Public Property P45GP() As Double
		Get
			P45GP = mdblP45GP
		End Get

		Set(ByVal Value As Double)
			mdblP45GP = Value
		End Set
	End Property
	Private mdblP45GP As Double

	Public Property P45Tax() As Double
		Get
			P45Tax = mdblP45Tax
		End Get

		Set(ByVal Value As Double)
			mdblP45Tax = Value
		End Set
	End Property
	Private mdblP45Tax As Double

	''' <summary>
	''' Starts False; nothing in this class resets it between periods.
	''' </summary>
	Public Property Paid() As Boolean
		Get
			Paid = mblnPaid
		End Get

		Set(ByVal Value As Boolean)
			mblnPaid = Value
		End Set
	End Property
	Private mblnPaid As Boolean

	Public Property IR35() As Boolean
		Get
			IR35 = mblnIR35
		End Get

		Set(ByVal Value As Boolean)
			mblnIR35 = Value
		End Set
	End Property
	Private mblnIR35 As Boolean

	''' <summary>
	''' Free text with no length limit in this class; AutoEnrolmentNotes is a separate field.
	''' </summary>
	Public Property Notes() As String
		Get
			Notes = mstrNotes
		End Get

		Set(ByVal Value As String)
			mstrNotes = Value
		End Set
	End Property
	Private mstrNotes As String

	''' <summary>
	''' Setting Locked to True stamps neither LockedDate nor LockedBy, so callers that want them
	''' filled set all three.
	''' </summary>
	Public Property Locked() As Boolean
		Get
			Locked = mblnLocked
		End Get

		Set(ByVal Value As Boolean)
			mblnLocked = Value
		End Set
	End Property
	Private mblnLocked As Boolean

	''' <summary>
	''' Keeps its last value when Locked goes back to False.
	''' </summary>
	Public Property LockedDate() As Date
		Get
			LockedDate = mdtmLockedDate
		End Get

		Set(ByVal Value As Date)
			mdtmLockedDate = Value
		End Set
	End Property
	Private mdtmLockedDate As Date

	Public Property LockedBy() As String
		Get
			LockedBy = mstrLockedBy
		End Get

		Set(ByVal Value As String)
			mstrLockedBy = Value
		End Set
	End Property
	Private mstrLockedBy As String

	''' <summary>
	''' Neither this nor ModificationDate is set automatically; no setter in the class updates
	''' ModificationDate, so it changes only when assigned directly.
	''' </summary>
	Public Property CreationDate() As Date
		Get
			CreationDate = mdtmCreationDate
		End Get

		Set(ByVal Value As Date)
			mdtmCreationDate = Value
		End Set
	End Property
	Private mdtmCreationDate As Date

	Public Property ModificationDate() As Date
		Get
			ModificationDate = mdtmModificationDate
		End Get

		Set(ByVal Value As Date)
			mdtmModificationDate = Value
		End Set
	End Property
	Private mdtmModificationDate As Date

	''' <summary>
	''' A plain Long with no relation enforced to CurTaxPeriodWM or LastPayWM.
	''' </summary>
	Public Property StartPayWM() As Long
		Get
			StartPayWM = mlngStartPayWM
		End Get

		Set(ByVal Value As Long)
			mlngStartPayWM = Value
		End Set
	End Property
	Private mlngStartPayWM As Long

	''' <summary>
	''' A Double independent of PayRate and Salaried; assigning one never recalculates the others.
	''' </summary>
	Public Property Salary() As Double
		Get
			Salary = mdblSalary
		End Get

		Set(ByVal Value As Double)
			mdblSalary = Value
		End Set
	End Property
	Private mdblSalary As Double

	''' <summary>
	''' Setting a new value does not copy the previous one into OldIRPRNo; each string is set on its
	''' own.
	''' </summary>
	Public Property IRPRNumber() As String
		Get
			IRPRNumber = mstrIRPRNumber
		End Get

		Set(ByVal Value As String)
			mstrIRPRNumber = Value
		End Set
	End Property
	Private mstrIRPRNumber As String

	''' <summary>
	''' Long count, not linked to SSPAllowed or LastPIWDate.
	''' </summary>
	Public Property NoWeeksSSP() As Long
		Get
			NoWeeksSSP = mlngNoWeeksSSP
		End Get

		Set(ByVal Value As Long)
			mlngNoWeeksSSP = Value
		End Set
	End Property
	Private mlngNoWeeksSSP As Long

	''' <summary>
	''' Starts at Date.MinValue like the other Date fields.
	''' </summary>
	Public Property LastPIWDate() As Date
		Get
			LastPIWDate = mdtmLastPIWDate
		End Get

		Set(ByVal Value As Date)
			mdtmLastPIWDate = Value
		End Set
	End Property
	Private mdtmLastPIWDate As Date

	''' <summary>
	''' These change flags are raised only by their own setters; changing a holiday value elsewhere
	''' in the class leaves them False.
	''' </summary>
	Public Property HolCreditsChanged() As Boolean
		Get
			HolCreditsChanged = mblnHolCreditsChanged
		End Get

		Set(ByVal Value As Boolean)
			mblnHolCreditsChanged = Value
		End Set
	End Property
	Private mblnHolCreditsChanged As Boolean

	Public Property HolDaysChanged() As Boolean
		Get
			HolDaysChanged = mblnHolDaysChanged
		End Get

		Set(ByVal Value As Boolean)
			mblnHolDaysChanged = Value
		End Set
	End Property
	Private mblnHolDaysChanged As Boolean

	''' <summary>
	''' A Boolean request flag; the class itself performs no recalculation when it is set.
	''' </summary>
	Public Property RecalcHolCredits() As Boolean
		Get
			RecalcHolCredits = mblnRecalcHolCredits
		End Get

		Set(ByVal Value As Boolean)
			mblnRecalcHolCredits = Value
		End Set
	End Property
	Private mblnRecalcHolCredits As Boolean

	''' <summary>
	''' Six Doubles in BF and CF pairs for accrued, taken and adjustment; nothing computes a CF
	''' value from its BF value, so each half holds whatever was last assigned to it.
	''' </summary>
	Public Property BFHolidayCreditsAccrued() As Double
		Get
			BFHolidayCreditsAccrued = mdblBFHolidayCreditsAccrued
		End Get

		Set(ByVal Value As Double)
			mdblBFHolidayCreditsAccrued = Value
		End Set
	End Property
	Private mdblBFHolidayCreditsAccrued As Double

	Public Property CFHolidayCreditsAccrued() As Double
		Get
			CFHolidayCreditsAccrued = mdblCFHolidayCreditsAccrued
		End Get

		Set(ByVal Value As Double)
			mdblCFHolidayCreditsAccrued = Value
		End Set
	End Property
	Private mdblCFHolidayCreditsAccrued As Double

	Public Property BFHolidayCreditsTaken() As Double
		Get
			BFHolidayCreditsTaken = mdblBFHolidayCreditsTaken
		End Get

		Set(ByVal Value As Double)
			mdblBFHolidayCreditsTaken = Value
		End Set
	End Property
	Private mdblBFHolidayCreditsTaken As Double

	''' <summary>
	''' Independent of CFHolidayCreditsAccrued; nothing subtracts one from the other here.
	''' </summary>
	Public Property CFHolidayCreditsTaken() As Double
		Get
			CFHolidayCreditsTaken = mdblCFHolidayCreditsTaken
		End Get

		Set(ByVal Value As Double)
			mdblCFHolidayCreditsTaken = Value
		End Set
	End Property
	Private mdblCFHolidayCreditsTaken As Double

	Public Property BFHolidayCreditsAdjustment() As Double
		Get
			BFHolidayCreditsAdjustment = mdblBFHolidayCreditsAdjustment
		End Get

		Set(ByVal Value As Double)
			mdblBFHolidayCreditsAdjustment = Value
		End Set
	End Property
	Private mdblBFHolidayCreditsAdjustment As Double

	Public Property CFHolidayCreditsAdjustment() As Double
		Get
			CFHolidayCreditsAdjustment = mdblCFHolidayCreditsAdjustment
		End Get

		Set(ByVal Value As Double)
			mdblCFHolidayCreditsAdjustment = Value
		End Set
	End Property
	Private mdblCFHolidayCreditsAdjustment As Double

	''' <summary>
	''' Not checked against SLoanStopDate, so a stop date earlier than the start date is stored as
	''' given.
	''' </summary>
	Public Property StudentLoanStartDate() As Date
		Get
			StudentLoanStartDate = mdtmStudentLoanStartDate
		End Get

		Set(ByVal Value As Date)
			mdtmStudentLoanStartDate = Value
		End Set
	End Property
	Private mdtmStudentLoanStartDate As Date

	''' <summary>
	''' Long key starting at 0; no pay-period logic here reads it.
	''' </summary>
	Public Property FKLUPayFrequency() As Long
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get

		Set(ByVal Value As Long)
			mlngFKLUPayFrequency = Value
		End Set
	End Property
	Private mlngFKLUPayFrequency As Long

	''' <summary>
	''' A Long, so a code with leading zeros keeps only its numeric value, e.g. 0042 is stored as
	''' 42.
	''' </summary>
	Public Property CityEmployeeCode() As Long
		Get
			CityEmployeeCode = mlngCityEmployeeCode
		End Get

		Set(ByVal Value As Long)
			mlngCityEmployeeCode = Value
		End Set
	End Property
	Private mlngCityEmployeeCode As Long

	''' <summary>
	''' The three printed flags are separate Booleans; setting one does not set or clear the others.
	''' </summary>
	Public Property P14P60Printed() As Boolean
		Get
			P14P60Printed = mblnP14P60Printed
		End Get

		Set(ByVal Value As Boolean)
			mblnP14P60Printed = Value
		End Set
	End Property
	Private mblnP14P60Printed As Boolean

	Public Property IRRemittancePrinted() As Boolean
		Get
			IRRemittancePrinted = mblnIRRemittancePrinted
		End Get

		Set(ByVal Value As Boolean)
			mblnIRRemittancePrinted = Value
		End Set
	End Property
	Private mblnIRRemittancePrinted As Boolean

	Public Property P60Printed() As Boolean
		Get
			P60Printed = mblnP60Printed
		End Get

		Set(ByVal Value As Boolean)
			mblnP60Printed = Value
		End Set
	End Property
	Private mblnP60Printed As Boolean

	''' <summary>
	''' Kept as an ordinary String; neither accessor transforms the value.
	''' </summary>
	Public Property EmailPassword() As String
		Get
			EmailPassword = mstrEmailPassword
		End Get

		Set(ByVal Value As String)
			mstrEmailPassword = Value
		End Set
	End Property
	Private mstrEmailPassword As String

	''' <summary>
	''' PaymentType = PaymentTypes.qgSalary stores 0, which is also the starting value, so a new
	''' object reads as qgSalary until assigned.
	''' </summary>
	Public Property PaymentType() As Long
		Get
			PaymentType = mlngPaymentType
		End Get

		Set(ByVal Value As Long)
			mlngPaymentType = Value
		End Set
	End Property
	Private mlngPaymentType As Long

	''' <summary>
	''' Independent Boolean; PaymentType does not change when it is set.
	''' </summary>
	Public Property FurtherPaymentToBeMade() As Boolean
		Get
			FurtherPaymentToBeMade = mblnFurtherPaymentToBeMade
		End Get

		Set(ByVal Value As Boolean)
			mblnFurtherPaymentToBeMade = Value
		End Set
	End Property
	Private mblnFurtherPaymentToBeMade As Boolean

	''' <summary>
	''' Independent Boolean, starting False.
	''' </summary>
	Public Property P38Sdeclaration() As Boolean
		Get
			P38Sdeclaration = mblnP38Sdeclaration
		End Get

		Set(ByVal Value As Boolean)
			mblnP38Sdeclaration = Value
		End Set
	End Property
	Private mblnP38Sdeclaration As Boolean

	''' <summary>
	''' Starts at Date.MinValue; not set when P45GP or P45Tax change.
	''' </summary>
	Public Property P45EnteredDate() As Date
		Get
			P45EnteredDate = mdtmP45EnteredDate
		End Get

		Set(ByVal Value As Date)
			mdtmP45EnteredDate = Value
		End Set
	End Property
	Private mdtmP45EnteredDate As Date

	''' <summary>
	''' Correlation ID, status and error are three separate strings: setting a new status neither
	''' clears the old error text nor changes the ID.
	''' </summary>
	Public Property P451CorrelationID() As String
		Get
			P451CorrelationID = mstrP451CorrelationID
		End Get

		Set(ByVal Value As String)
			mstrP451CorrelationID = Value
		End Set
	End Property
	Private mstrP451CorrelationID As String

	Public Property P451Status() As String
		Get
			P451Status = mstrP451Status
		End Get

		Set(ByVal Value As String)
			mstrP451Status = Value
		End Set
	End Property
	Private mstrP451Status As String

	''' <summary>
	''' Setting WNUDue leaves WNUCorrelationID, WNUStatus and WNUError untouched.
	''' </summary>
	Public Property WNUDue() As Boolean
		Get
			WNUDue = mblnWNUDue
		End Get

		Set(ByVal Value As Boolean)
			mblnWNUDue = Value
		End Set
	End Property
	Private mblnWNUDue As Boolean

	Public Property WNUCorrelationID() As String
		Get
			WNUCorrelationID = mstrWNUCorrelationID
		End Get

		Set(ByVal Value As String)
			mstrWNUCorrelationID = Value
		End Set
	End Property
	Private mstrWNUCorrelationID As String

	Public Property WNUStatus() As String
		Get
			WNUStatus = mstrWNUStatus
		End Get

		Set(ByVal Value As String)
			mstrWNUStatus = Value
		End Set
	End Property
	Private mstrWNUStatus As String

	''' <summary>
	''' Five independent Booleans that the class gives no meaning to; all start False.
	''' </summary>
	Public Property UserDefinedFlag1() As Boolean
		Get
			UserDefinedFlag1 = mblnUserDefinedFlag1
		End Get

		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag1 = Value
		End Set
	End Property
	Private mblnUserDefinedFlag1 As Boolean

	Public Property UserDefinedFlag2() As Boolean
		Get
			UserDefinedFlag2 = mblnUserDefinedFlag2
		End Get

		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag2 = Value
		End Set
	End Property
	Private mblnUserDefinedFlag2 As Boolean

	Public Property UserDefinedFlag3() As Boolean
		Get
			UserDefinedFlag3 = mblnUserDefinedFlag3
		End Get

		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag3 = Value
		End Set
	End Property
	Private mblnUserDefinedFlag3 As Boolean

	Public Property UserDefinedFlag4() As Boolean
		Get
			UserDefinedFlag4 = mblnUserDefinedFlag4
		End Get

		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag4 = Value
		End Set
	End Property
	Private mblnUserDefinedFlag4 As Boolean

	Public Property UserDefinedFlag5() As Boolean
		Get
			UserDefinedFlag5 = mblnUserDefinedFlag5
		End Get

		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag5 = Value
		End Set
	End Property
	Private mblnUserDefinedFlag5 As Boolean

	''' <summary>
	''' Nothing moves NewTaxCode into CurTaxCode when NewTaxCodeEffectiveDate is reached; no member
	''' here reads the clock, so that swap is up to callers.
	''' </summary>
	Public Property NewTaxCode() As String
		Get
			NewTaxCode = mstrNewTaxCode
		End Get

		Set(ByVal Value As String)
			mstrNewTaxCode = Value
		End Set
	End Property
	Private mstrNewTaxCode As String

	''' <summary>
	''' Paired by name with NewTaxCode but stored on its own; setting it does not touch
	''' CumulativeTaxBasis.
	''' </summary>
	Public Property NewTaxCodeTaxBasis() As Boolean
		Get
			NewTaxCodeTaxBasis = mblnNewTaxCodeTaxBasis
		End Get

		Set(ByVal Value As Boolean)
			mblnNewTaxCodeTaxBasis = Value
		End Set
	End Property
	Private mblnNewTaxCodeTaxBasis As Boolean

	Public Property NewTaxCodeEffectiveDate() As Date
		Get
			NewTaxCodeEffectiveDate = mdtmNewTaxCodeEffectiveDate
		End Get

		Set(ByVal Value As Date)
			mdtmNewTaxCodeEffectiveDate = Value
		End Set
	End Property
	Private mdtmNewTaxCodeEffectiveDate As Date

	''' <summary>
	''' Starts at Date.MinValue; StudentLoan is not switched off when it is set.
	''' </summary>
	Public Property SLoanStopDate() As Date
		Get
			SLoanStopDate = mdtmSLoanStopDate
		End Get

		Set(ByVal Value As Date)
			mdtmSLoanStopDate = Value
		End Set
	End Property
	Private mdtmSLoanStopDate As Date

	Public Property P451Error() As String
		Get
			P451Error = mstrP451Error
		End Get

		Set(ByVal Value As String)
			mstrP451Error = Value
		End Set
	End Property
	Private mstrP451Error As String

	Public Property WNUError() As String
		Get
			WNUError = mstrWNUError
		End Get

		Set(ByVal Value As String)
			mstrWNUError = Value
		End Set
	End Property
	Private mstrWNUError As String

	''' <summary>
	''' Setting StaffNo does not copy the earlier value here; both strings are assigned separately.
	''' </summary>
	Public Property OldStaffNo() As String
		Get
			OldStaffNo = mstrOldStaffNo
		End Get

		Set(ByVal Value As String)
			mstrOldStaffNo = Value
		End Set
	End Property
	Private mstrOldStaffNo As String

	''' <summary>
	''' Held as a Double, so the value keeps no leading zeros and integers above 2^53 cannot all be
	''' represented exactly.
	''' </summary>
	Public Property SubContractorUTR() As Double
		Get
			SubContractorUTR = mdblSubContractorUTR
		End Get

		Set(ByVal Value As Double)
			mdblSubContractorUTR = Value
		End Set
	End Property
	Private mdblSubContractorUTR As Double

	''' <summary>
	''' Text independent of Surname, Forenames and PartnershipName.
	''' </summary>
	Public Property TradingName() As String
		Get
			TradingName = mstrTradingName
		End Get

		Set(ByVal Value As String)
			mstrTradingName = Value
		End Set
	End Property
	Private mstrTradingName As String

	Public Property CompanyRegistrationNumber() As String
		Get
			CompanyRegistrationNumber = mstrCompanyRegistrationNumber
		End Get

		Set(ByVal Value As String)
			mstrCompanyRegistrationNumber = Value
		End Set
	End Property
	Private mstrCompanyRegistrationNumber As String

	''' <summary>
	''' A string separate from HRVerificatioNo; setting one leaves the other unchanged.
	''' </summary>
	Public Property SubcontractorVerificationNumber() As String
		Get
			SubcontractorVerificationNumber = mstrSubcontractorVerificationNumber
		End Get

		Set(ByVal Value As String)
			mstrSubcontractorVerificationNumber = Value
		End Set
	End Property
	Private mstrSubcontractorVerificationNumber As String

	''' <summary>
	''' A Long code with no enum in this class and no range check.
	''' </summary>
	Public Property TaxTreatment() As Long
		Get
			TaxTreatment = mlngTaxTreatment
		End Get

		Set(ByVal Value As Long)
			mlngTaxTreatment = Value
		End Set
	End Property
	Private mlngTaxTreatment As Long

	''' <summary>
	''' As with the other status triples, ID, status and error are set one by one and never cleared
	''' together.
	''' </summary>
	Public Property CISCorrelationID() As String
		Get
			CISCorrelationID = mstrCISCorrelationID
		End Get

		Set(ByVal Value As String)
			mstrCISCorrelationID = Value
		End Set
	End Property
	Private mstrCISCorrelationID As String

	Public Property CISStatus() As String
		Get
			CISStatus = mstrCISStatus
		End Get

		Set(ByVal Value As String)
			mstrCISStatus = Value
		End Set
	End Property
	Private mstrCISStatus As String

	Public Property CISError() As String
		Get
			CISError = mstrCISError
		End Get

		Set(ByVal Value As String)
			mstrCISError = Value
		End Set
	End Property
	Private mstrCISError As String

	''' <summary>
	''' Holds BusinessTypes values; choosing QgPartnership does not require PartnershipUTR or
	''' PartnershipName, since no setter looks at another field.
	''' </summary>
	Public Property BusinessType() As Long
		Get
			BusinessType = mlngBusinessType
		End Get

		Set(ByVal Value As Long)
			mlngBusinessType = Value
		End Set
	End Property
	Private mlngBusinessType As Long

	''' <summary>
	''' A Double like SubContractorUTR, with the same loss of leading zeros.
	''' </summary>
	Public Property PartnershipUTR() As Double
		Get
			PartnershipUTR = mdblPartnershipUTR
		End Get

		Set(ByVal Value As Double)
			mdblPartnershipUTR = Value
		End Set
	End Property
	Private mdblPartnershipUTR As Double

	Public Property PartnershipName() As String
		Get
			PartnershipName = mstrPartnershipName
		End Get

		Set(ByVal Value As String)
			mstrPartnershipName = Value
		End Set
	End Property
	Private mstrPartnershipName As String

	''' <summary>
	''' Independent Boolean, starting False.
	''' </summary>
	Public Property P6Details() As Boolean
		Get
			P6Details = mblnP6Details
		End Get

		Set(ByVal Value As Boolean)
			mblnP6Details = Value
		End Set
	End Property
	Private mblnP6Details As Boolean

	''' <summary>
	''' Not tied to SubContractorUTR or any verification number; True with those unset is stored as
	''' is.
	''' </summary>
	Public Property Subcontractor() As Boolean
		Get
			Subcontractor = mblnSubcontractor
		End Get

		Set(ByVal Value As Boolean)
			mblnSubcontractor = Value
		End Set
	End Property
	Private mblnSubcontractor As Boolean

	''' <summary>
	''' A string; the name is used as it stands and nothing here reads it.
	''' </summary>
	Public Property HRVerificatioNo() As String
		Get
			HRVerificatioNo = mstrHRVerificatioNo
		End Get

		Set(ByVal Value As String)
			mstrHRVerificatioNo = Value
		End Set
	End Property
	Private mstrHRVerificatioNo As String

	''' <summary>
	''' Both received dates start at Date.MinValue and are independent of each other.
	''' </summary>
	Public Property P453Received() As Date
		Get
			P453Received = mdtmP453Received
		End Get

		Set(ByVal Value As Date)
			mdtmP453Received = Value
		End Set
	End Property
	Private mdtmP453Received As Date

	Public Property P46Received() As Date
		Get
			P46Received = mdtmP46Received
		End Get

		Set(ByVal Value As Date)
			mdtmP46Received = Value
		End Set
	End Property
	Private mdtmP46Received As Date

	''' <summary>
	''' Independent Boolean; MaritalStatus is not changed when it is set.
	''' </summary>
	Public Property SpouseBereaved() As Boolean
		Get
			SpouseBereaved = mblnSpouseBereaved
		End Get

		Set(ByVal Value As Boolean)
			mblnSpouseBereaved = Value
		End Set
	End Property
	Private mblnSpouseBereaved As Boolean

	''' <summary>
	''' Three separate strings; setting a status leaves the earlier error text in place.
	''' </summary>
	Public Property P46PenCorrId() As String
		Get
			P46PenCorrId = mstrP46PenCorrId
		End Get

		Set(ByVal Value As String)
			mstrP46PenCorrId = Value
		End Set
	End Property
	Private mstrP46PenCorrId As String

	Public Property P46PenStatus() As String
		Get
			P46PenStatus = mstrP46PenStatus
		End Get

		Set(ByVal Value As String)
			mstrP46PenStatus = Value
		End Set
	End Property
	Private mstrP46PenStatus As String

	Public Property P46PenError() As String
		Get
			P46PenError = mstrP46PenError
		End Get

		Set(ByVal Value As String)
			mstrP46PenError = Value
		End Set
	End Property
	Private mstrP46PenError As String

	''' <summary>
	''' A Boolean request flag only; setting it clears none of the holiday credit values.
	''' </summary>
	Public Property ResetHolidayCredits() As Boolean
		Get
			ResetHolidayCredits = mblnResetHolidayCredits
		End Get

		Set(ByVal Value As Boolean)
			mblnResetHolidayCredits = Value
		End Set
	End Property
	Private mblnResetHolidayCredits As Boolean

	''' <summary>
	''' A Date despite the short name, starting at Date.MinValue.
	''' </summary>
	Public Property TUPE() As Date
		Get
			TUPE = mdtmTUPE
		End Get

		Set(ByVal Value As Date)
			mdtmTUPE = Value
		End Set
	End Property
	Private mdtmTUPE As Date

	''' <summary>
	''' Second phone number, stored separately from PhoneNumber with no format check.
	''' </summary>
	Public Property PhoneNumber2() As String
		Get
			PhoneNumber2 = mstrPhoneNumber2
		End Get

		Set(ByVal Value As String)
			mstrPhoneNumber2 = Value
		End Set
	End Property
	Private mstrPhoneNumber2 As String

	''' <summary>
	''' Setting Apprentice to False leaves ApprenticeshipEndDate as it was.
	''' </summary>
	Public Property Apprentice() As Boolean
		Get
			Apprentice = mblnApprentice
		End Get

		Set(ByVal Value As Boolean)
			mblnApprentice = Value
		End Set
	End Property
	Private mblnApprentice As Boolean

	''' <summary>
	''' Not updated when CurTaxCode changes; both are set separately.
	''' </summary>
	Public Property EffectiveDateOfCurrentTaxCode() As Date
		Get
			EffectiveDateOfCurrentTaxCode = mdtmEffectiveDateOfCurrentTaxCode
		End Get

		Set(ByVal Value As Date)
			mdtmEffectiveDateOfCurrentTaxCode = Value
		End Set
	End Property
	Private mdtmEffectiveDateOfCurrentTaxCode As Date

	''' <summary>
	''' Independent Boolean, starting False.
	''' </summary>
	Public Property MigrationDone() As Boolean
		Get
			MigrationDone = mblnMigrationDone
		End Get

		Set(ByVal Value As Boolean)
			mblnMigrationDone = Value
		End Set
	End Property
	Private mblnMigrationDone As Boolean

	''' <summary>
	''' Kept apart from IRPRNumber; nothing copies one into the other.
	''' </summary>
	Public Property OldIRPRNo() As String
		Get
			OldIRPRNo = mstrOldIRPRNo
		End Get

		Set(ByVal Value As String)
			mstrOldIRPRNo = Value
		End Set
	End Property
	Private mstrOldIRPRNo As String

	''' <summary>
	''' PassportNo and ForeignCountry are free text with no checks.
	''' </summary>
	Public Property PassportNo() As String
		Get
			PassportNo = mstrPassportNo
		End Get

		Set(ByVal Value As String)
			mstrPassportNo = Value
		End Set
	End Property
	Private mstrPassportNo As String

	Public Property ForeignCountry() As String
		Get
			ForeignCountry = mstrForeignCountry
		End Get

		Set(ByVal Value As String)
			mstrForeignCountry = Value
		End Set
	End Property
	Private mstrForeignCountry As String

	''' <summary>
	''' Independent of PaymentType and CasualWorker.
	''' </summary>
	Public Property IrregularPayment() As Boolean
		Get
			IrregularPayment = mblnIrregularPayment
		End Get

		Set(ByVal Value As Boolean)
			mblnIrregularPayment = Value
		End Set
	End Property
	Private mblnIrregularPayment As Boolean

	''' <summary>
	''' Text, unlike StdHours; reading it as a number needs a conversion such as Double.TryParse,
	''' which returns False for Nothing or non-numeric text.
	''' </summary>
	Public Property NormalHoursWorked() As String
		Get
			NormalHoursWorked = mstrNormalHoursWorked
		End Get

		Set(ByVal Value As String)
			mstrNormalHoursWorked = Value
		End Set
	End Property
	Private mstrNormalHoursWorked As String

	''' <summary>
	''' Independent Boolean; no submission logic here sets it.
	''' </summary>
	Public Property FPSSubmitted() As Boolean
		Get
			FPSSubmitted = mblnFPSSubmitted
		End Get

		Set(ByVal Value As Boolean)
			mblnFPSSubmitted = Value
		End Set
	End Property
	Private mblnFPSSubmitted As Boolean

	''' <summary>
	''' A Date starting at Date.MinValue, with no relation to any other date checked.
	''' </summary>
	Public Property LongTermSicknessenddate() As Date
		Get
			LongTermSicknessenddate = mdtmLongTermSicknessenddate
		End Get

		Set(ByVal Value As Date)
			mdtmLongTermSicknessenddate = Value
		End Set
	End Property
	Private mdtmLongTermSicknessenddate As Date

	Public Property WorkerPostponeDate() As Date
		Get
			WorkerPostponeDate = mdtmWorkerPostponeDate
		End Get

		Set(ByVal Value As Date)
			mdtmWorkerPostponeDate = Value
		End Set
	End Property
	Private mdtmWorkerPostponeDate As Date

	''' <summary>
	''' Stored as dates rather than flags: a never-assigned value equals Date.MinValue, so a test
	''' like JobholderOptOut &gt; Date.MinValue separates recorded dates from unset ones.
	''' </summary>
	Public Property JobholderOptOut() As Date
		Get
			JobholderOptOut = mdtmJobholderOptOut
		End Get

		Set(ByVal Value As Date)
			mdtmJobholderOptOut = Value
		End Set
	End Property
	Private mdtmJobholderOptOut As Date

	Public Property OptInEnrolment() As Date
		Get
			OptInEnrolment = mdtmOptInEnrolment
		End Get

		Set(ByVal Value As Date)
			mdtmOptInEnrolment = Value
		End Set
	End Property
	Private mdtmOptInEnrolment As Date

	''' <summary>
	''' Correlation ID and status are set separately; neither setter touches the other.
	''' </summary>
	Public Property NVRCorrID() As String
		Get
			NVRCorrID = mstrNVRCorrID
		End Get

		Set(ByVal Value As String)
			mstrNVRCorrID = Value
		End Set
	End Property
	Private mstrNVRCorrID As String

	Public Property NVRStatus() As String
		Get
			NVRStatus = mstrNVRStatus
		End Get

		Set(ByVal Value As String)
			mstrNVRStatus = Value
		End Set
	End Property
	Private mstrNVRStatus As String

	''' <summary>
	''' Independent Boolean, starting False.
	''' </summary>
	Public Property CasualWorker() As Boolean
		Get
			CasualWorker = mblnCasualWorker
		End Get

		Set(ByVal Value As Boolean)
			mblnCasualWorker = Value
		End Set
	End Property
	Private mblnCasualWorker As Boolean

	''' <summary>
	''' A Long with no enum in this class, so any category number is accepted.
	''' </summary>
	Public Property AECategory() As Long
		Get
			AECategory = mlngAECategory
		End Get

		Set(ByVal Value As Long)
			mlngAECategory = Value
		End Set
	End Property
	Private mlngAECategory As Long

	''' <summary>
	''' Long key starting at 0; not checked against any pension scheme data.
	''' </summary>
	Public Property FKLUPensionSchemeType() As Long
		Get
			FKLUPensionSchemeType = mlngFKLUPensionSchemeType
		End Get

		Set(ByVal Value As Long)
			mlngFKLUPensionSchemeType = Value
		End Set
	End Property
	Private mlngFKLUPensionSchemeType As Long

	''' <summary>
	''' Independent of AECategory; marking it True leaves the category as it was.
	''' </summary>
	Public Property ExludedFromAE() As Boolean
		Get
			ExludedFromAE = mblnExludedFromAE
		End Get

		Set(ByVal Value As Boolean)
			mblnExludedFromAE = Value
		End Set
	End Property
	Private mblnExludedFromAE As Boolean

	Public Property EmpInQualifyingSchemePriorToStaging() As Boolean
		Get
			EmpInQualifyingSchemePriorToStaging = mblnEmpInQualifyingSchemePriorToStaging
		End Get

		Set(ByVal Value As Boolean)
			mblnEmpInQualifyingSchemePriorToStaging = Value
		End Set
	End Property
	Private mblnEmpInQualifyingSchemePriorToStaging As Boolean

	''' <summary>
	''' A Double stored as given; nothing here adds it to any other pay figure.
	''' </summary>
	Public Property EYUTaxablePay() As Double
		Get
			EYUTaxablePay = mdblEYUTaxablePay
		End Get

		Set(ByVal Value As Double)
			mdblEYUTaxablePay = Value
		End Set
	End Property
	Private mdblEYUTaxablePay As Double

	Public Property AssessAfterOptIn() As Date
		Get
			AssessAfterOptIn = mdtmAssessAfterOptIn
		End Get

		Set(ByVal Value As Date)
			mdtmAssessAfterOptIn = Value
		End Set
	End Property
	Private mdtmAssessAfterOptIn As Date

	''' <summary>
	''' Independent Boolean; no pension dates are set when it changes.
	''' </summary>
	Public Property EJTriggeredDuringQualifyingPension() As Boolean
		Get
			EJTriggeredDuringQualifyingPension = mblnEJTriggeredDuringQualifyingPension
		End Get

		Set(ByVal Value As Boolean)
			mblnEJTriggeredDuringQualifyingPension = Value
		End Set
	End Property
	Private mblnEJTriggeredDuringQualifyingPension As Boolean

	''' <summary>
	''' Postponement dates and NoPostponement are kept apart; setting the flag clears none of these
	''' dates.
	''' </summary>
	Public Property EmpPostponementEndDate() As Date
		Get
			EmpPostponementEndDate = mdtmEmpPostponementEndDate
		End Get

		Set(ByVal Value As Date)
			mdtmEmpPostponementEndDate = Value
		End Set
	End Property
	Private mdtmEmpPostponementEndDate As Date

	Public Property DateEmpLastOptedOut() As Date
		Get
			DateEmpLastOptedOut = mdtmDateEmpLastOptedOut
		End Get

		Set(ByVal Value As Date)
			mdtmDateEmpLastOptedOut = Value
		End Set
	End Property
	Private mdtmDateEmpLastOptedOut As Date

	Public Property DateEmpCeasedContribs() As Date
		Get
			DateEmpCeasedContribs = mdtmDateEmpCeasedContribs
		End Get

		Set(ByVal Value As Date)
			mdtmDateEmpCeasedContribs = Value
		End Set
	End Property
	Private mdtmDateEmpCeasedContribs As Date

	''' <summary>
	''' Separate from EmpInQualifyingSchemePriorToStaging and QualTransferToAE; each Boolean is set
	''' on its own.
	''' </summary>
	Public Property AlreadyInQualifyingScheme() As Boolean
		Get
			AlreadyInQualifyingScheme = mblnAlreadyInQualifyingScheme
		End Get

		Set(ByVal Value As Boolean)
			mblnAlreadyInQualifyingScheme = Value
		End Set
	End Property
	Private mblnAlreadyInQualifyingScheme As Boolean

	Public Property ActiveAEPension() As Boolean
		Get
			ActiveAEPension = mblnActiveAEPension
		End Get

		Set(ByVal Value As Boolean)
			mblnActiveAEPension = Value
		End Set
	End Property
	Private mblnActiveAEPension As Boolean

	Public Property ImpracticalToReportWork() As Boolean
		Get
			ImpracticalToReportWork = mblnImpracticalToReportWork
		End Get

		Set(ByVal Value As Boolean)
			mblnImpracticalToReportWork = Value
		End Set
	End Property
	Private mblnImpracticalToReportWork As Boolean

	''' <summary>
	''' Free text reference, starting as Nothing.
	''' </summary>
	Public Property OptoutRef() As String
		Get
			OptoutRef = mstrOptoutRef
		End Get

		Set(ByVal Value As String)
			mstrOptoutRef = Value
		End Set
	End Property
	Private mstrOptoutRef As String

	''' <summary>
	''' Independent Boolean; OldStaffNo is not cleared when it is set.
	''' </summary>
	Public Property OldPayrollIDUnknown() As Boolean
		Get
			OldPayrollIDUnknown = mblnOldPayrollIDUnknown
		End Get

		Set(ByVal Value As Boolean)
			mblnOldPayrollIDUnknown = Value
		End Set
	End Property
	Private mblnOldPayrollIDUnknown As Boolean

	Public Property EJPostponementDate() As Date
		Get
			EJPostponementDate = mdtmEJPostponementDate
		End Get

		Set(ByVal Value As Date)
			mdtmEJPostponementDate = Value
		End Set
	End Property
	Private mdtmEJPostponementDate As Date

	Public Property QualTransferToAE() As Boolean
		Get
			QualTransferToAE = mblnQualTransferToAE
		End Get

		Set(ByVal Value As Boolean)
			mblnQualTransferToAE = Value
		End Set
	End Property
	Private mblnQualTransferToAE As Boolean

	Public Property PostponementLetterReceived() As Boolean
		Get
			PostponementLetterReceived = mblnPostponementLetterReceived
		End Get

		Set(ByVal Value As Boolean)
			mblnPostponementLetterReceived = Value
		End Set
	End Property
	Private mblnPostponementLetterReceived As Boolean

	''' <summary>
	''' Independent Boolean, starting False.
	''' </summary>
	Public Property PensionProviderNotifiedLeaver() As Boolean
		Get
			PensionProviderNotifiedLeaver = mblnPensionProviderNotifiedLeaver
		End Get

		Set(ByVal Value As Boolean)
			mblnPensionProviderNotifiedLeaver = Value
		End Set
	End Property
	Private mblnPensionProviderNotifiedLeaver As Boolean

	''' <summary>
	''' Date starting at Date.MinValue, not compared with OptInEnrolment or AESchemeJoinDate.
	''' </summary>
	Public Property ContractualEnrolment() As Date
		Get
			ContractualEnrolment = mdtmContractualEnrolment
		End Get

		Set(ByVal Value As Date)
			mdtmContractualEnrolment = Value
		End Set
	End Property
	Private mdtmContractualEnrolment As Date

	''' <summary>
	''' A Long code with no range check.
	''' </summary>
	Public Property NOWPensionRecordType() As Long
		Get
			NOWPensionRecordType = mlngNOWPensionRecordType
		End Get

		Set(ByVal Value As Long)
			mlngNOWPensionRecordType = Value
		End Set
	End Property
	Private mlngNOWPensionRecordType As Long

	''' <summary>
	''' A plain Long; no check relates it to DOB.
	''' </summary>
	Public Property RetirementAge() As Long
		Get
			RetirementAge = mlngRetirementAge
		End Get

		Set(ByVal Value As Long)
			mlngRetirementAge = Value
		End Set
	End Property
	Private mlngRetirementAge As Long

	Public Property AESchemeJoinDate() As Date
		Get
			AESchemeJoinDate = mdtmAESchemeJoinDate
		End Get

		Set(ByVal Value As Date)
			mdtmAESchemeJoinDate = Value
		End Set
	End Property
	Private mdtmAESchemeJoinDate As Date

	''' <summary>
	''' Independent of AESchemeJoinDate; an eligible date later than the join date is stored as
	''' given.
	''' </summary>
	Public Property AEEmployeeEligibleDate() As Date
		Get
			AEEmployeeEligibleDate = mdtmAEEmployeeEligibleDate
		End Get

		Set(ByVal Value As Date)
			mdtmAEEmployeeEligibleDate = Value
		End Set
	End Property
	Private mdtmAEEmployeeEligibleDate As Date

	''' <summary>
	''' A Double held as given; not derived from Salary, PayRate or any other field.
	''' </summary>
	Public Property QualifyingEarnings() As Double
		Get
			QualifyingEarnings = mdblQualifyingEarnings
		End Get

		Set(ByVal Value As Double)
			mdblQualifyingEarnings = Value
		End Set
	End Property
	Private mdblQualifyingEarnings As Double

	''' <summary>
	''' Date starting at Date.MinValue; not updated when AECategory changes.
	''' </summary>
	Public Property CategorisationDate() As Date
		Get
			CategorisationDate = mdtmCategorisationDate
		End Get

		Set(ByVal Value As Date)
			mdtmCategorisationDate = Value
		End Set
	End Property
	Private mdtmCategorisationDate As Date

	''' <summary>
	''' Text with no format check.
	''' </summary>
	Public Property VATNumber() As String
		Get
			VATNumber = mstrVATNumber
		End Get

		Set(ByVal Value As String)
			mstrVATNumber = Value
		End Set
	End Property
	Private mstrVATNumber As String

	''' <summary>
	''' Independent of LeaveDate; setting one does not set the other.
	''' </summary>
	Public Property DateSetToLeft() As Date
		Get
			DateSetToLeft = mdtmDateSetToLeft
		End Get

		Set(ByVal Value As Date)
			mdtmDateSetToLeft = Value
		End Set
	End Property
	Private mdtmDateSetToLeft As Date

	''' <summary>
	''' A separate Long from PKEmployee; the two are never synchronised here, so copying an employee
	''' means setting both.
	''' </summary>
	Public Property WPKEmployee() As Long
		Get
			WPKEmployee = mlngWPKEmployee
		End Get

		Set(ByVal Value As Long)
			mlngWPKEmployee = Value
		End Set
	End Property
	Private mlngWPKEmployee As Long

	''' <summary>
	''' Both BFAlreadyPaying properties are Dates, not amounts, and start at Date.MinValue.
	''' </summary>
	Public Property BFAlreadyPayingIntoAEScheme() As Date
		Get
			BFAlreadyPayingIntoAEScheme = mdtmBFAlreadyPayingIntoAEScheme
		End Get

		Set(ByVal Value As Date)
			mdtmBFAlreadyPayingIntoAEScheme = Value
		End Set
	End Property
	Private mdtmBFAlreadyPayingIntoAEScheme As Date

	Public Property BFAlreadyPayingIntoQualifyingScheme() As Date
		Get
			BFAlreadyPayingIntoQualifyingScheme = mdtmBFAlreadyPayingIntoQualifyingScheme
		End Get

		Set(ByVal Value As Date)
			mdtmBFAlreadyPayingIntoQualifyingScheme = Value
		End Set
	End Property
	Private mdtmBFAlreadyPayingIntoQualifyingScheme As Date

	''' <summary>
	''' Three separate Doubles for EE, ER and AVC amounts; no member sums them.
	''' </summary>
	Public Property AlreadyPaidEEPension() As Double
		Get
			AlreadyPaidEEPension = mdblAlreadyPaidEEPension
		End Get

		Set(ByVal Value As Double)
			mdblAlreadyPaidEEPension = Value
		End Set
	End Property
	Private mdblAlreadyPaidEEPension As Double

	Public Property AlreadyPaidERPension() As Double
		Get
			AlreadyPaidERPension = mdblAlreadyPaidERPension
		End Get

		Set(ByVal Value As Double)
			mdblAlreadyPaidERPension = Value
		End Set
	End Property
	Private mdblAlreadyPaidERPension As Double

	Public Property AlreadyPaidAVCPension() As Double
		Get
			AlreadyPaidAVCPension = mdblAlreadyPaidAVCPension
		End Get

		Set(ByVal Value As Double)
			mdblAlreadyPaidAVCPension = Value
		End Set
	End Property
	Private mdblAlreadyPaidAVCPension As Double

	''' <summary>
	''' Despite the prefix this is a Long, not an enum type, so no set of valid values is enforced
	''' and callers cast any enum they use.
	''' </summary>
	Public Property enmPortalRowStatus() As Long
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get

		Set(ByVal Value As Long)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	Private mlngenmPortalRowStatus As Long

	''' <summary>
	''' Date starting at Date.MinValue; no status field changes when it is set.
	''' </summary>
	Public Property EnrolWorkersSubmissionSent() As Date
		Get
			EnrolWorkersSubmissionSent = mdtmEnrolWorkersSubmissionSent
		End Get

		Set(ByVal Value As Date)
			mdtmEnrolWorkersSubmissionSent = Value
		End Set
	End Property
	Private mdtmEnrolWorkersSubmissionSent As Date

	''' <summary>
	''' A Long, so any plan number is accepted; StudentLoan stays as it was when this changes.
	''' </summary>
	Public Property enmStudentLoanPlanType() As Long
		Get
			enmStudentLoanPlanType = mlngenmStudentLoanPlanType
		End Get

		Set(ByVal Value As Long)
			mlngenmStudentLoanPlanType = Value
		End Set
	End Property
	Private mlngenmStudentLoanPlanType As Long

	Public Property ApprenticeshipEndDate() As Date
		Get
			ApprenticeshipEndDate = mdtmApprenticeshipEndDate
		End Get

		Set(ByVal Value As Date)
			mdtmApprenticeshipEndDate = Value
		End Set
	End Property
	Private mdtmApprenticeshipEndDate As Date

	''' <summary>
	''' A Long like the other enm-prefixed properties, with no range check.
	''' </summary>
	Public Property enm3YearReenromentStatus() As Long
		Get
			enm3YearReenromentStatus = mlngenm3YearReenromentStatus
		End Get

		Set(ByVal Value As Long)
			mlngenm3YearReenromentStatus = Value
		End Set
	End Property
	Private mlngenm3YearReenromentStatus As Long

	''' <summary>
	''' Separate from FKCompany; neither setter updates the other.
	''' </summary>
	Public Property WFKCompany() As Long
		Get
			WFKCompany = mlngWFKCompany
		End Get

		Set(ByVal Value As Long)
			mlngWFKCompany = Value
		End Set
	End Property
	Private mlngWFKCompany As Long

	Public Property AutoEnrolmentNotes() As String
		Get
			AutoEnrolmentNotes = mstrAutoEnrolmentNotes
		End Get

		Set(ByVal Value As String)
			mstrAutoEnrolmentNotes = Value
		End Set
	End Property
	Private mstrAutoEnrolmentNotes As String

	Public Property NoPostponement() As Boolean
		Get
			NoPostponement = mblnNoPostponement
		End Get

		Set(ByVal Value As Boolean)
			mblnNoPostponement = Value
		End Set
	End Property
	Private mblnNoPostponement As Boolean

	''' <summary>
	''' Long key starting at 0, set independently of the other W-prefixed keys.
	''' </summary>
	Public Property WFKPortalRegistration() As Long
		Get
			WFKPortalRegistration = mlngWFKPortalRegistration
		End Get

		Set(ByVal Value As Long)
			mlngWFKPortalRegistration = Value
		End Set
	End Property
	Private mlngWFKPortalRegistration As Long

	''' <summary>
	''' Flag and transaction key are set separately, so True with a 0 key, or False with a nonzero
	''' key, is stored without complaint.
	''' </summary>
	Public Property LeaverSubmittedToPensionSync() As Boolean
		Get
			LeaverSubmittedToPensionSync = mblnLeaverSubmittedToPensionSync
		End Get

		Set(ByVal Value As Boolean)
			mblnLeaverSubmittedToPensionSync = Value
		End Set
	End Property
	Private mblnLeaverSubmittedToPensionSync As Boolean

	Public Property FKPensionSyncTransactionWhereLeaverSubmitted() As Long
		Get
			FKPensionSyncTransactionWhereLeaverSubmitted = mlngFKPensionSyncTransactionWhereLeaverSubmitted
		End Get

		Set(ByVal Value As Long)
			mlngFKPensionSyncTransactionWhereLeaverSubmitted = Value
		End Set
	End Property
	Private mlngFKPensionSyncTransactionWhereLeaverSubmitted As Long

	''' <summary>
	''' Period number and DateAEAssessWorkersTurnedOn are kept apart; neither is derived from the
	''' other.
	''' </summary>
	Public Property PeriodAEAssessWorkersTurnedOn() As Long
		Get
			PeriodAEAssessWorkersTurnedOn = mlngPeriodAEAssessWorkersTurnedOn
		End Get

		Set(ByVal Value As Long)
			mlngPeriodAEAssessWorkersTurnedOn = Value
		End Set
	End Property
	Private mlngPeriodAEAssessWorkersTurnedOn As Long

	''' <summary>
	''' A Long rather than a Boolean, so it can hold values beyond 0 and 1; tests should match the
	''' exact number expected.
	''' </summary>
	Public Property OptOutViaAPI() As Long
		Get
			OptOutViaAPI = mlngOptOutViaAPI
		End Get

		Set(ByVal Value As Long)
			mlngOptOutViaAPI = Value
		End Set
	End Property
	Private mlngOptOutViaAPI As Long

	''' <summary>
	''' A Double held as given; TaxableBenefitsYTD is not reset by any member here.
	''' </summary>
	Public Property TaxableBenefitsYTD() As Double
		Get
			TaxableBenefitsYTD = mdblTaxableBenefitsYTD
		End Get

		Set(ByVal Value As Double)
			mdblTaxableBenefitsYTD = Value
		End Set
	End Property
	Private mdblTaxableBenefitsYTD As Double

	''' <summary>
	''' Starts at Date.MinValue; setting it does not fill PeriodAEAssessWorkersTurnedOn.
	''' </summary>
	Public Property DateAEAssessWorkersTurnedOn() As Date
		Get
			DateAEAssessWorkersTurnedOn = mdtmDateAEAssessWorkersTurnedOn
		End Get

		Set(ByVal Value As Date)
			mdtmDateAEAssessWorkersTurnedOn = Value
		End Set
	End Property
	Private mdtmDateAEAssessWorkersTurnedOn As Date


End Class
