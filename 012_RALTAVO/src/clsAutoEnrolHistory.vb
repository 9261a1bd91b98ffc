''' <summary>
''' Plain record of one auto-enrolment history row. Every property stores and returns its value with
''' no checks, so any Long, Date or Boolean is accepted as given.
''' </summary>
Public Class clsAutoEnrolHistory
	Private Const mstr_MODULE_NAME As String = "clsAutoEnrolHistory"
	
	''' <summary>
	''' Long is 64-bit here, so values up to 9,223,372,036,854,775,807 fit. A new object holds 0 in
	''' every Long field until a value is assigned.
	''' </summary>
	Private mlngPKAutoEnrolHistory As Long
	Private mlngFKEmployee As Long
	Private mlngFKpay As Long
	''' <summary>
	''' Date is a value type and cannot be Nothing. An unset date reads as 1 January 0001 at
	''' midnight, and assigning Nothing stores that same value.
	''' </summary>
	Private mdtmTypeDate As Date
	Private mlngAutoEnrolType As Long
	Private mdtmCreated As Date
	Private mdtmModified As Date
	''' <summary>
	''' Starts as False on a new object.
	''' </summary>
	Private mblnSixteenthBDayLetters As Boolean
	Private mdtmPertinentDate As Date
	''' <summary>
	''' The enm-prefixed fields hold plain Long values; no range is checked, so any number set is
	''' returned unchanged.
	''' </summary>
	Private mlngenmLetterStatus As Long
	Private mlngenmSubmissionMethod As Long
	Private mdtmSubmissionSent As Date
	Private mdtmLetterSent As Date
	Private mlngenmSubmissionStatus As Long
	
	
	''' <summary>
	''' A new record holds 0 here until a key is assigned.
	''' </summary>
	Property PKAutoEnrolHistory() As Long
		' *************************************************
		' Name        : PKAutoEnrolHistory
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngPKAutoEnrolHistory Long
		' *************************************************
		Get
			' Assign the property value
			PKAutoEnrolHistory = mlngPKAutoEnrolHistory
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngPKAutoEnrolHistory = Value
		End Set
	End Property
	
	Property FKEmployee() As Long
		' *************************************************
		' Name        : FKEmployee
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKEmployee Long
		' *************************************************
		Get
			' Assign the property value
			FKEmployee = mlngFKEmployee
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngFKEmployee = Value
		End Set
	End Property
	
	Property FKpay() As Long
		' *************************************************
		' Name        : FKPay
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKPay Long
		' *************************************************
		Get
			' Assign the property value
			FKpay = mlngFKpay
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngFKpay = Value
		End Set
	End Property
	
	''' <summary>
	''' Date values keep the time of day, so two dates on the same day compare equal only when the
	''' times match too, or when .Date is taken on both.
	''' </summary>
	Property TypeDate() As Date
		' *************************************************
		' Name        : TypeDate
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmTypeDate Date
		' *************************************************
		
		Get
			' Assign the property value
			TypeDate = mdtmTypeDate
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmTypeDate = Value
		End Set
	End Property
	
	Property AutoEnrolType() As Long
		' *************************************************
		' Name        : AutoEnrolType
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngAutoEnrolType Long
		' *************************************************
		
		Get
			' Assign the property value
			AutoEnrolType = mlngAutoEnrolType
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngAutoEnrolType = Value
		End Set
	End Property
	
	''' <summary>
	''' Nothing here sets Created or Modified automatically; they hold whatever the caller last
	''' assigned.
	''' </summary>
	Property Created() As Date
		' *************************************************
		' Name        : Created
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmCreated Date
		' *************************************************
		
		Get
			' Assign the property value
			Created = mdtmCreated
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmCreated = Value
		End Set
	End Property
	
	Property Modified() As Date
		' *************************************************
		' Name        : Modified
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmModified Date
		' *************************************************
		Get
			' Assign the property value
			Modified = mdtmModified
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmModified = Value
		End Set
	End Property
	
	Property SixteenthBDayLetters() As Boolean
		' *************************************************
		' Name        : SixteenthBDayLetters
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mblnSixteenthBDayLetters Boolean
		' *************************************************
		Get
			' Assign the property value
			SixteenthBDayLetters = mblnSixteenthBDayLetters
		End Get
		
		Set(ByVal Value As Boolean)
			' Assign the property value
			mblnSixteenthBDayLetters = Value
		End Set
	End Property
	Property PertinentDate() As Date
		' *************************************************
		' Name        : PertinentDate
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmPertinentDate Date
		' *************************************************
		Get
			' Assign the property value
			PertinentDate = mdtmPertinentDate
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmPertinentDate = Value
		End Set
	End Property
	''' <summary>
	''' Accepts any Long, including 0 and negative values, and returns it unchanged.
	''' </summary>
	Property enmLetterStatus() As Long
		' *************************************************
		' Name        : enmLetterStatus
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngenmLetterStatus Long
		' *************************************************
		Get
			' Assign the property value
			enmLetterStatus = mlngenmLetterStatus
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngenmLetterStatus = Value
		End Set
	End Property
	Property enmSubmissionMethod() As Long
		' *************************************************
		' Name        : enmSubmissionMethod
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngenmSubmissionMethod Long
		' *************************************************
		Get
			' Assign the property value
			enmSubmissionMethod = mlngenmSubmissionMethod
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngenmSubmissionMethod = Value
		End Set
	End Property
	Property SubmissionSent() As Date
		' *************************************************
		' Name        : SubmissionSent
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmSubmissionSent Date
		' *************************************************
		Get
			' Assign the property value
			SubmissionSent = mdtmSubmissionSent
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmSubmissionSent = Value
		End Set
	End Property
	''' <summary>
	''' Unset, this reads as 1 January 0001 at midnight, the same as SubmissionSent and the other
	''' Date properties.
	''' </summary>
	Property LetterSent() As Date
		' *************************************************
		' Name        : LetterSent
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmLetterSent Date
		' *************************************************
		Get
			' Assign the property value
			LetterSent = mdtmLetterSent
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmLetterSent = Value
		End Set
	End Property
	Property enmSubmissionStatus() As Long
		' *************************************************
		' Name        : enmSubmissionStatus
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngenmSubmissionStatus Long
		' *************************************************
		Get
			' Assign the property value
			enmSubmissionStatus = mlngenmSubmissionStatus
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngenmSubmissionStatus = Value
		End Set
	End Property
End Class
