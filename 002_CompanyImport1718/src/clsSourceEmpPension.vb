''' <summary>
''' Carries one pension record: an Integer primary key, StaffNo, a pension fund reference held as
''' text, and further text fields. These cover the scheme type, contribution percentages and values,
''' an end date, and settings such as MainPension and SalaryExchange. Each property stores and
''' returns its own private field unchanged, so dates, percentages and yes/no style values are
''' neither parsed nor validated here. clsSourceEmpPensions.Add creates instances and returns them
''' for the caller to fill.
''' </summary>
Friend Class clsSourceEmpPension
	Const mstr_MODULE_NAME As String = "clsSourceEmpPension"
	''' <summary>
	''' It is 0 until set, and the class enforces nothing about its value.
	''' </summary>
	Private mlngPKSourceEmployeePension As Integer
	Public Property PKSourceEmployeePension() As Integer
		Get
			PKSourceEmployeePension = mlngPKSourceEmployeePension
		End Get
		Set(ByVal value As Integer)
			mlngPKSourceEmployeePension = value
		End Set
	End Property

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
	''' Declared as a String, unlike the Integer primary key, so the fund reference is kept as text
	''' and this class looks nothing up.
	''' </summary>
	Private mstrFKPensionFund As String
	Public Property FKPensionFund() As String
		Get
			FKPensionFund = mstrFKPensionFund
		End Get
		Set(ByVal value As String)
			mstrFKPensionFund = value
		End Set
	End Property

	Private mstrPensionSchemeType As String
	Public Property PensionSchemeType() As String
		Get
			PensionSchemeType = mstrPensionSchemeType
		End Get
		Set(ByVal value As String)
			mstrPensionSchemeType = value
		End Set
	End Property

	''' <summary>
	''' Kept as text, so leading zeros or letters in a reference survive unchanged.
	''' </summary>
	Private mstrEmployeeSchemeRef As String
	Public Property EmployeeSchemeRef() As String
		Get
			EmployeeSchemeRef = mstrEmployeeSchemeRef
		End Get
		Set(ByVal value As String)
			mstrEmployeeSchemeRef = value
		End Set
	End Property

	Private mstrMPEE As String
	Public Property MPEE() As String
		Get
			MPEE = mstrMPEE
		End Get
		Set(ByVal value As String)
			mstrMPEE = value
		End Set
	End Property

	Private mstrMPER As String
	Public Property MPER() As String
		Get
			MPER = mstrMPER
		End Get
		Set(ByVal value As String)
			mstrMPER = value
		End Set
	End Property

	Private mstrMainPension As String
	Public Property MainPension() As String
		Get
			MainPension = mstrMainPension
		End Get
		Set(ByVal value As String)
			mstrMainPension = value
		End Set
	End Property

	''' <summary>
	''' EmployeePercentage, EmployerPercentage, EePercent and ErPercent are four separate fields.
	''' Setting one does not update any other, so a caller must set whichever ones the reader
	''' expects.
	''' </summary>
	Private mstrEmployeePercentage As String
	Public Property EmployeePercentage() As String
		Get
			EmployeePercentage = mstrEmployeePercentage
		End Get
		Set(ByVal value As String)
			mstrEmployeePercentage = value
		End Set
	End Property

	Private mstrEmployerPercentage As String
	Public Property EmployerPercentage() As String
		Get
			EmployerPercentage = mstrEmployerPercentage
		End Get
		Set(ByVal value As String)
			mstrEmployerPercentage = value
		End Set
	End Property

	Private mstrEePercent As String
	Public Property EePercent() As String
		Get
			EePercent = mstrEePercent
		End Get
		Set(ByVal value As String)
			mstrEePercent = value
		End Set
	End Property

	Private mstrErPercent As String
	Public Property ErPercent() As String
		Get
			ErPercent = mstrErPercent
		End Get
		Set(ByVal value As String)
			mstrErPercent = value
		End Set
	End Property

	Private mstrLimits As String
	Public Property Limits() As String
		Get
			Limits = mstrLimits
		End Get
		Set(ByVal value As String)
			mstrLimits = value
		End Set
	End Property

	Private mstrEmployerPaysEeNIRebate As String
	Public Property EmployerPaysEeNIRebate() As String
		Get
			EmployerPaysEeNIRebate = mstrEmployerPaysEeNIRebate
		End Get
		Set(ByVal value As String)
			mstrEmployerPaysEeNIRebate = value
		End Set
	End Property

	Private mstrEmployeeAEAVCPercentage As String
	Public Property EmployeeAEAVCPercentage() As String
		Get
			EmployeeAEAVCPercentage = mstrEmployeeAEAVCPercentage
		End Get
		Set(ByVal value As String)
			mstrEmployeeAEAVCPercentage = value
		End Set
	End Property

	''' <summary>
	''' Both values and percentages are text, and nothing here keeps a value consistent with its
	''' percentage.
	''' </summary>
	Private mstrEmployeeAEAVCValue As String
	Public Property EmployeeAEAVCValue() As String
		Get
			EmployeeAEAVCValue = mstrEmployeeAEAVCValue
		End Get
		Set(ByVal value As String)
			mstrEmployeeAEAVCValue = value
		End Set
	End Property

	Private mstrEmployeePerAVCValue As String
	Public Property EmployeePerAVCValue() As String
		Get
			EmployeePerAVCValue = mstrEmployeePerAVCValue
		End Get
		Set(ByVal value As String)
			mstrEmployeePerAVCValue = value
		End Set
	End Property

	''' <summary>
	''' The end date is stored as text with no date parsing, so its format is whatever the caller
	''' supplies. An unset date reads back as Nothing.
	''' </summary>
	Private mstrPensionEnddate As String
	Public Property PensionEnddate() As String
		Get
			PensionEnddate = mstrPensionEnddate
		End Get
		Set(ByVal value As String)
			mstrPensionEnddate = value
		End Set
	End Property

	''' <summary>
	''' Stored exactly as given, with no Boolean conversion, so a caller testing whether it is set
	''' must decide what text counts.
	''' </summary>
	Private mstrSalaryExchange As String
	Public Property SalaryExchange() As String
		Get
			SalaryExchange = mstrSalaryExchange
		End Get
		Set(ByVal value As String)
			mstrSalaryExchange = value
		End Set
	End Property

	Private mstrErNICReinvestment As String
	Public Property ErNICReinvestment() As String
		Get
			ErNICReinvestment = mstrErNICReinvestment
		End Get
		Set(ByVal value As String)
			mstrErNICReinvestment = value
		End Set
	End Property

	Private mstrDBTransitionalPeriod As String
	Public Property DBTransitionalPeriod() As String
		Get
			DBTransitionalPeriod = mstrDBTransitionalPeriod
		End Get
		Set(ByVal value As String)
			mstrDBTransitionalPeriod = value
		End Set
	End Property

	Private mstrAEPension As String
	Public Property AEPension() As String
		Get
			AEPension = mstrAEPension
		End Get
		Set(ByVal value As String)
			mstrAEPension = value
		End Set
	End Property

	''' <summary>
	''' Group and scheme values are free text. No link to the AEPension field, and no list of
	''' groups, is checked.
	''' </summary>
	Private mstrAEGroup As String
	Public Property AEGroup() As String
		Get
			AEGroup = mstrAEGroup
		End Get
		Set(ByVal value As String)
			mstrAEGroup = value
		End Set
	End Property

	''' <summary>
	''' This is the final field; each new field needs a private String and a matching property, like
	''' the ones above.
	''' </summary>
	Private mstrPaymentSource As String
	Public Property PaymentSource() As String
		Get
			PaymentSource = mstrPaymentSource
		End Get
		Set(ByVal value As String)
			mstrPaymentSource = value
		End Set
	End Property

	'------------------------------------------------------------------------
End Class
