''' <summary>
''' Holds one employee's identifying, payroll, organisational and lock fields, each behind a public
''' read/write property that stores and returns the value unchanged. clsEmployeesForCompanys.Add
''' creates instances and returns them for filling. Most numeric fields are Integer even where the
''' mlng prefix suggests Long, so their values must fit in 32 bits, and only StartPayWM is Long. The
''' ProgId attribute gives the class the stated COM identifier.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeesForCompany_NET.clsEmployeesForCompany")> Public Class clsEmployeesForCompany

	Private Const mstr_MODULE_NAME As String = "clsEmployeesForCompany"

	''' <summary>
	''' PKEmployee is declared Integer, so it holds 32-bit values, and a Long beyond the Integer
	''' range, such as 2147483648, fails to convert when assigned to the property.
	''' </summary>
	Private mlngPKEmployee As Integer
	Private mlngFKLUTitle As Integer
	Private mlngFKLUPayrollStatus As Integer
	Private mstrStaffNo As String
	Private mstrSurname As String
	Private mstrForenames As String
	''' <summary>
	''' Gender is stored as an Integer code, not a string, and no set of allowed values is checked
	''' here.
	''' </summary>
	Private mlngGender As Integer
	''' <summary>
	''' The tax code, NI number and postcode are kept as plain strings, untrimmed and unformatted,
	''' and start as Nothing.
	''' </summary>
	Private mstrCurTaxCode As String
	Private mstrNINumber As String
	Private mstrPostcode As String
	''' <summary>
	''' LastPayWM, LastTaxWM and LastPayStatus are separate Integers, and the class does not keep
	''' them consistent with each other or with StartPayWM.
	''' </summary>
	Private mlngLastPayWM As Integer
	Private mlngLastTaxWM As Integer
	Private mlngLastPayStatus As Integer
	''' <summary>
	''' PayFrequencyDescription and PayrollStatus are text held alongside the numeric
	''' FKLUPayrollStatus, and setting one does not update the other.
	''' </summary>
	Private mstrPayFrequencyDescription As String
	Private mstrPayrollStatus As String
	Private mstrTradingName As String
	Private mstrPartnershipName As String
	''' <summary>
	''' Locked, LockedDate and LockedBy are independent: setting Locked to False leaves the date and
	''' user text as they were, and an unset LockedDate reads as Date.MinValue.
	''' </summary>
	Private mblnLocked As Boolean
	Private mdtmLockedDate As Date
	Private mstrLockedBy As String

	''' <summary>
	''' StartPayWM is the only Long here, so copying it into an Integer field such as LastPayWM
	''' narrows it and can overflow for values beyond the Integer range.
	''' </summary>
	Private mlngStartPayWM As Long
	Private mlngFKDivision As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKLocation As Integer
	Private mlngFKCompany As Integer
	Private mstrNotes As String
	''' <summary>
	''' Subcontractor and FPSSubmitted start False on a new object.
	''' </summary>
	Private mblnSubcontractor As Boolean
	Private mblnFPSSubmitted As Boolean

	Public Property StartPayWM() As Long
		Get
			StartPayWM = mlngStartPayWM
		End Get
		Set(ByVal Value As Long)
			mlngStartPayWM = Value
		End Set
	End Property
	Public Property FPSSubmitted() As Boolean
		Get
			FPSSubmitted = mblnFPSSubmitted
		End Get
		Set(ByVal Value As Boolean)
			mblnFPSSubmitted = Value
		End Set
	End Property
	Public Property Subcontractor() As Boolean
		Get
			Subcontractor = mblnSubcontractor
		End Get
		Set(ByVal Value As Boolean)
			mblnSubcontractor = Value
		End Set
	End Property
	Public Property Notes() As String
		Get
			Notes = mstrNotes
		End Get
		Set(ByVal Value As String)
			mstrNotes = Value
		End Set
	End Property

	Public Property PartnershipName() As String
		Get
			PartnershipName = mstrPartnershipName
		End Get
		Set(ByVal Value As String)
			mstrPartnershipName = Value
		End Set
	End Property
	Public Property TradingName() As String
		Get
			TradingName = mstrTradingName
		End Get
		Set(ByVal Value As String)
			mstrTradingName = Value
		End Set
	End Property
	Public Property PKEmployee() As Integer
		Get
			PKEmployee = mlngPKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployee = Value
		End Set
	End Property
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	Public Property FKLUTitle() As Integer
		Get
			FKLUTitle = mlngFKLUTitle
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUTitle = Value
		End Set
	End Property
	Public Property FKLUPayrollStatus() As Integer
		Get
			FKLUPayrollStatus = mlngFKLUPayrollStatus
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPayrollStatus = Value
		End Set
	End Property
	Public Property StaffNo() As String
		Get
			StaffNo = mstrStaffNo
		End Get
		Set(ByVal Value As String)
			mstrStaffNo = Value
		End Set
	End Property
	Public Property Surname() As String
		Get
			Surname = mstrSurname
		End Get
		Set(ByVal Value As String)
			mstrSurname = Value
		End Set
	End Property
	Public Property Forenames() As String
		Get
			Forenames = mstrForenames
		End Get
		Set(ByVal Value As String)
			mstrForenames = Value
		End Set
	End Property
	Public Property Gender() As Integer
		Get
			Gender = mlngGender
		End Get
		Set(ByVal Value As Integer)
			mlngGender = Value
		End Set
	End Property
	Public Property CurTaxCode() As String
		Get
			CurTaxCode = mstrCurTaxCode
		End Get
		Set(ByVal Value As String)
			mstrCurTaxCode = Value
		End Set
	End Property
	Public Property NINumber() As String
		Get
			NINumber = mstrNINumber
		End Get
		Set(ByVal Value As String)
			mstrNINumber = Value
		End Set
	End Property
	Public Property Postcode() As String
		Get
			Postcode = mstrPostcode
		End Get
		Set(ByVal Value As String)
			mstrPostcode = Value
		End Set
	End Property
	Public Property Locked() As Boolean
		Get
			Locked = mblnLocked
		End Get
		Set(ByVal Value As Boolean)
			mblnLocked = Value
		End Set
	End Property
	Public Property LockedDate() As Date
		Get
			LockedDate = mdtmLockedDate
		End Get
		Set(ByVal Value As Date)
			mdtmLockedDate = Value
		End Set
	End Property
	Public Property LockedBy() As String
		Get
			LockedBy = mstrLockedBy
		End Get
		Set(ByVal Value As String)
			mstrLockedBy = Value
		End Set
	End Property
	Public Property FKDepartment() As Integer
		Get
			FKDepartment = mlngFKDepartment
		End Get
		Set(ByVal Value As Integer)
			mlngFKDepartment = Value
		End Set
	End Property
	Public Property FKDivision() As Integer
		Get
			FKDivision = mlngFKDivision
		End Get
		Set(ByVal Value As Integer)
			mlngFKDivision = Value
		End Set
	End Property
	Public Property FKLocation() As Integer
		Get
			FKLocation = mlngFKLocation
		End Get
		Set(ByVal Value As Integer)
			mlngFKLocation = Value
		End Set
	End Property
	Public Property LastPayWM() As Integer
		Get
			LastPayWM = mlngLastPayWM
		End Get
		Set(ByVal Value As Integer)
			mlngLastPayWM = Value
		End Set
	End Property
	Public Property LastTaxWM() As Integer
		Get
			LastTaxWM = mlngLastTaxWM
		End Get
		Set(ByVal Value As Integer)
			mlngLastTaxWM = Value
		End Set
	End Property
	Public Property LastPayStatus() As Integer
		Get
			LastPayStatus = mlngLastPayStatus
		End Get
		Set(ByVal Value As Integer)
			mlngLastPayStatus = Value
		End Set
	End Property
	Public Property PayFrequencyDescription() As String
		Get
			PayFrequencyDescription = mstrPayFrequencyDescription
		End Get
		Set(ByVal Value As String)
			mstrPayFrequencyDescription = Value
		End Set
	End Property
	''' <summary>
	''' The property is spelled PayRollStatus while its field is mstrPayrollStatus, and because
	''' Visual Basic names are case-insensitive, both spellings reach this property.
	''' </summary>
	Public Property PayRollStatus() As String
		Get
			PayRollStatus = mstrPayrollStatus
		End Get
		Set(ByVal Value As String)
			mstrPayrollStatus = Value
		End Set
	End Property

End Class
