' Holds the values for one return entry as in-memory properties, each backed by its own private
' field; nothing here builds, parses or checks XML. Every property simply stores and returns its
' value, except TotalPayments and CostOfMaterails, whose setters pass the input through
' TruncateDecimalPlaces with 0 and then append ".00" before storing.
Option Strict Off
Option Explicit On
Friend Class clsMonthlyReturnXML
	
	Private Const mstr_MODULE_NAME As String = "clsCISXML"
	
	' Element Values
	Private mstrTitle As String
	Private mstrForename1 As String
	Private mstrForename2 As String
	Private mstrSurname As String
	Private mstrNINO As String
	Private mlngPKEmployee As Integer
	''' <summary>
	''' Contractor and subcontractor UTRs are kept as Double rather than text, so any leading zeros
	''' in the entered form are not kept.
	''' </summary>
	Private mdblContractorUTR As Double
	Private mstrAccountOfficeRef As String
	''' <summary>
	''' Both are enums declared in modEnums; the setters accept any value of those types without
	''' checking it.
	''' </summary>
	Private mlngActionIndictator As modEnums.qgAction
	Private mlngBusinessType As modEnums.qgBusinessType
	Private mstrTradingName As String
	Private mstrWorksNo As String
	Private mstrCompanyReg As String
	Private mstrMonthEnding As String
	Private mdblSubContractorUTR As Double
	''' <summary>
	''' These flags stay False until a caller sets them.
	''' </summary>
	Private mblnNilReturnIndicator As Boolean
	Private mblnEmploymentStatus As Boolean
	Private mblnSubcontractorVerification As Boolean
	Private mblnInformationCorrect As Boolean
	Private mblnInactivityIndicator As Boolean
	''' <summary>
	''' Once set, both amount fields always hold text ending in ".00", because their setters append
	''' it.
	''' </summary>
	Private mstrTotalPayments As String
	Private mstrCostOfMaterails As String
	''' <summary>
	''' Unlike the two amounts above, Tax is stored as a Double with no truncation or formatting.
	''' </summary>
	Private mdblTax As Double
	Private mstrVerificationNO As String
	Private mblnUnMatchedRate As Boolean
	
	Public Property UnMatchedRate() As Boolean
		Get
			UnMatchedRate = mblnUnMatchedRate
		End Get
		Set(ByVal Value As Boolean)
			mblnUnMatchedRate = Value
		End Set
	End Property
	
	Public Property VerificationNO() As String
		Get
			VerificationNO = mstrVerificationNO
		End Get
		Set(ByVal Value As String)
			mstrVerificationNO = Value
		End Set
	End Property
	
	Public Property Tax() As Double
		Get
			Tax = mdblTax
		End Get
		Set(ByVal Value As Double)
			mdblTax = Value
		End Set
	End Property
	
	Public Property CostOfMaterails() As String
		Get
			CostOfMaterails = mstrCostOfMaterails
		End Get
		Set(ByVal Value As String)
			Dim lstrValue As String
			' TruncateDecimalPlaces is called with 0 decimal places, and ".00" is appended to
			' whatever it returns before the value is stored.
			lstrValue = TruncateDecimalPlaces(Value, 0)
			mstrCostOfMaterails = lstrValue & ".00"
		End Set
	End Property
	
	Public Property TotalPayments() As String
		Get
			TotalPayments = mstrTotalPayments
		End Get
		Set(ByVal Value As String)
			Dim lstrValue As String
			' Same rule as CostOfMaterails: the result of TruncateDecimalPlaces(Value, 0) followed
			' by ".00".
			lstrValue = TruncateDecimalPlaces(Value, 0)
			mstrTotalPayments = lstrValue & ".00"
		End Set
	End Property
	
	''' <summary>
	''' Stored as text exactly as given; no date format is checked here.
	''' </summary>
	Public Property MonthEnding() As String
		Get
			MonthEnding = mstrMonthEnding
		End Get
		Set(ByVal Value As String)
			mstrMonthEnding = Value
		End Set
	End Property
	
	Public Property NilReturnIndicator() As Boolean
		Get
			NilReturnIndicator = mblnNilReturnIndicator
		End Get
		Set(ByVal Value As Boolean)
			mblnNilReturnIndicator = Value
		End Set
	End Property
	
	Public Property EmploymentStatus() As Boolean
		Get
			EmploymentStatus = mblnEmploymentStatus
		End Get
		Set(ByVal Value As Boolean)
			mblnEmploymentStatus = Value
		End Set
	End Property
	
	Public Property SubcontractorVerification() As Boolean
		Get
			SubcontractorVerification = mblnSubcontractorVerification
		End Get
		Set(ByVal Value As Boolean)
			mblnSubcontractorVerification = Value
		End Set
	End Property
	
	Public Property InformationCorrect() As Boolean
		Get
			InformationCorrect = mblnInformationCorrect
		End Get
		Set(ByVal Value As Boolean)
			mblnInformationCorrect = Value
		End Set
	End Property
	
	Public Property InactivityIndicator() As Boolean
		Get
			InactivityIndicator = mblnInactivityIndicator
		End Get
		Set(ByVal Value As Boolean)
			mblnInactivityIndicator = Value
		End Set
	End Property
	
	''' <summary>
	''' Held as a Double, the same as ContractorUTR.
	''' </summary>
	Public Property SubContractorUTR() As Double
		Get
			SubContractorUTR = mdblSubContractorUTR
		End Get
		Set(ByVal Value As Double)
			mdblSubContractorUTR = Value
		End Set
	End Property
	
	Public Property CompanyReg() As String
		Get
			CompanyReg = mstrCompanyReg
		End Get
		Set(ByVal Value As String)
			mstrCompanyReg = Value
		End Set
	End Property
	
	Public Property WorksNo() As String
		Get
			WorksNo = mstrWorksNo
		End Get
		Set(ByVal Value As String)
			mstrWorksNo = Value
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
	
	Public Property BusinessType() As modEnums.qgBusinessType
		Get
			BusinessType = mlngBusinessType
		End Get
		Set(ByVal Value As modEnums.qgBusinessType)
			mlngBusinessType = Value
		End Set
	End Property
	
	''' <summary>
	''' Getter and setter pass the modEnums.qgAction value through unchanged.
	''' </summary>
	Public Property ActionIndictator() As modEnums.qgAction
		Get
			ActionIndictator = mlngActionIndictator
		End Get
		Set(ByVal Value As modEnums.qgAction)
			mlngActionIndictator = Value
		End Set
	End Property
	
	Public Property AccountOfficeRef() As String
		Get
			AccountOfficeRef = mstrAccountOfficeRef
		End Get
		Set(ByVal Value As String)
			mstrAccountOfficeRef = Value
		End Set
	End Property
	
	Public Property ContractorUTR() As Double
		Get
			ContractorUTR = mdblContractorUTR
		End Get
		Set(ByVal Value As Double)
			mdblContractorUTR = Value
		End Set
	End Property
	
	Public Property Forename1() As String
		Get
			Forename1 = mstrForename1
		End Get
		Set(ByVal Value As String)
			mstrForename1 = Value
		End Set
	End Property
	
	Public Property Forename2() As String
		Get
			Forename2 = mstrForename2
		End Get
		Set(ByVal Value As String)
			mstrForename2 = Value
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
	
	''' <summary>
	''' Stored exactly as given, with no trimming or format check.
	''' </summary>
	Public Property NINO() As String
		Get
			NINO = mstrNINO
		End Get
		Set(ByVal Value As String)
			mstrNINO = Value
		End Set
	End Property
End Class
