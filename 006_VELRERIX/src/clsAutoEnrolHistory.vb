''' <summary>
''' Holds one history record as plain values. Every public property reads or writes exactly one
''' private field, with no validation, conversion or side effect, so the object keeps whatever the
''' caller last set. Records start empty, for example when created by clsAutoEnrolHistorys.Add, and
''' are filled in afterwards. Until a property is set it returns its type's default: 0 for the Long
''' keys and codes, False for the Boolean and Date.MinValue for the dates.
''' </summary>
Public Class clsAutoEnrolHistory
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsAutoEnrolHistory"
	
	'## MEMBER VARIABLES
	Private mlngPKAutoEnrolHistory As Long
	''' <summary>
	''' The key fields are Long, a 64-bit type in VB.NET, so they accept values beyond the 32-bit
	''' Integer range that clsBankAccount uses for its keys.
	''' </summary>
	Private mlngFKEmployee As Long
	Private mlngFKpay As Long
	''' <summary>
	''' An unset Date reads as Date.MinValue and nothing here marks a date as missing, so a caller
	''' checking whether a date was filled in has to compare it against that value.
	''' </summary>
	Private mdtmTypeDate As Date
	Private mlngAutoEnrolType As Long
	''' <summary>
	''' This class never stamps Created or Modified, neither when the object is built nor when any
	''' property changes; both hold only what the caller assigns.
	''' </summary>
	Private mdtmCreated As Date
	Private mdtmModified As Date
	Private mblnSixteenthBDayLetters As Boolean
	Private mdtmPertinentDate As Date
	''' <summary>
	''' The enm-prefixed fields are plain Longs, so any number is accepted and kept, with no check
	''' that it matches a member of an enumeration.
	''' </summary>
	Private mlngenmLetterStatus As Long
	Private mlngenmSubmissionMethod As Long
	Private mdtmSubmissionSent As Date
	Private mdtmLetterSent As Date
	Private mlngenmSubmissionStatus As Long
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public Property PKAutoEnrolHistory() As Long
		Get
			'## PKAutoEnrolHistory getter
			PKAutoEnrolHistory = mlngPKAutoEnrolHistory
		End Get
		Set(Value As Long)
			'## PKAutoEnrolHistory setter
			mlngPKAutoEnrolHistory = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Long
		Get
			'## FKEmployee getter
			FKEmployee = mlngFKEmployee
		End Get
		Set(Value As Long)
			'## FKEmployee setter
			mlngFKEmployee = Value
		End Set
	End Property
	
	Public Property FKpay() As Long
		Get
			'## FKPay getter
			FKpay = mlngFKpay
		End Get
		Set(Value As Long)
			'## FKPay setter
			mlngFKpay = Value
		End Set
	End Property
	
	Public Property TypeDate() As Date
		Get
			'## TypeDate getter
			TypeDate = mdtmTypeDate
		End Get
		Set(Value As Date)
			'## TypeDate setter
			mdtmTypeDate = Value
		End Set
	End Property
	
	Public Property AutoEnrolType() As Long
		Get
			'## AutoEnrolType getter
			AutoEnrolType = mlngAutoEnrolType
		End Get
		Set(Value As Long)
			'## AutoEnrolType setter
			mlngAutoEnrolType = Value
		End Set
	End Property
	
	Public Property Created() As Date
		Get
			'## Created getter
			Created = mdtmCreated
		End Get
		Set(Value As Date)
			'## Created setter
			mdtmCreated = Value
		End Set
	End Property
	
	Public Property Modified() As Date
		Get
			'## Modified getter
			Modified = mdtmModified
		End Get
		Set(Value As Date)
			'## Modified setter
			mdtmModified = Value
		End Set
	End Property
	
	Public Property SixteenthBDayLetters() As Boolean
		Get
			'## SixteenthBDayLetters getter
			SixteenthBDayLetters = mblnSixteenthBDayLetters
		End Get
		Set(Value As Boolean)
			'## SixteenthBDayLetters setter
			mblnSixteenthBDayLetters = Value
		End Set
	End Property
	
	Public Property PertinentDate() As Date
		Get
			'## PertinentDate getter
			PertinentDate = mdtmPertinentDate
		End Get
		Set(Value As Date)
			'## PertinentDate setter
			mdtmPertinentDate = Value
		End Set
	End Property
	
	Public Property enmLetterStatus() As Long
		Get
			'## enmLetterStatus getter
			enmLetterStatus = mlngenmLetterStatus
		End Get
		Set(Value As Long)
			'## enmLetterStatus setter
			mlngenmLetterStatus = Value
		End Set
	End Property
	
	Public Property enmSubmissionMethod() As Long
		Get
			'## enmSubmissionMethod getter
			enmSubmissionMethod = mlngenmSubmissionMethod
		End Get
		Set(Value As Long)
			'## enmSubmissionMethod setter
			mlngenmSubmissionMethod = Value
		End Set
	End Property
	
	Public Property SubmissionSent() As Date
		Get
			'## SubmissionSent getter
			SubmissionSent = mdtmSubmissionSent
		End Get
		Set(Value As Date)
			'## SubmissionSent setter
			mdtmSubmissionSent = Value
		End Set
	End Property
	
	Public Property LetterSent() As Date
		Get
			'## LetterSent getter
			LetterSent = mdtmLetterSent
		End Get
		Set(Value As Date)
			'## LetterSent setter
			mdtmLetterSent = Value
		End Set
	End Property
	
	Public Property enmSubmissionStatus() As Long
		Get
			'## enmSubmissionStatus getter
			enmSubmissionStatus = mlngenmSubmissionStatus
		End Get
		Set(Value As Long)
			'## enmSubmissionStatus setter
			mlngenmSubmissionStatus = Value
		End Set
	End Property
End Class
