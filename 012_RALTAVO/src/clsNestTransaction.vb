' Holds one tblNestTransaction row as typed values: keys, a web API method and status code, an
' HTTP status, acknowledgement ids, timing, result and error text, a tax period and an amount.
' Every property is a direct get/set over its private field, with no validation or derived values.
' Unlike the other classes here, it has no ProgId attribute, so no COM name is set for it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''************************************************************************************
'' Description: This class is used for the following table.
''Table:
''tblNestTransaction
''
''************************************************************************************
Public Class clsNestTransaction
	Private Const mstr_MODULE_NAME As String = "clsNestTransaction"

	''' <summary>
	''' Long is 64-bit here, while other classes use Integer keys. Under Option Strict Off, passing
	''' one to an Integer converts it implicitly and raises an overflow error above
	''' Integer.MaxValue.
	''' </summary>
	Private mlngPKNestTransaction As Long
	Private mlngFKCompany As Long
	''' <summary>
	''' The method and status are stored as raw Long numbers, so any value is accepted and none is
	''' checked against an enum.
	''' </summary>
	Private mlngenmWebApiMethod As Long
	Private mlngenmStatus As Long
	Private mlngHttpStatusCode As Long
	Private mlngAcknowledgementId As Long
	''' <summary>
	''' Date is a value type, so an unset time holds Date.MinValue rather than Nothing.
	''' </summary>
	Private mdtmExpectedCompletionTime As Date
	Private mstrNestStatus As String
	''' <summary>
	''' The strings default to Nothing until set, so callers should treat Nothing and empty alike
	''' when testing them.
	''' </summary>
	Private mstrResultsUri As String
	Private mstrErrorCode As String
	Private mstrErrorMessage As String
	Private mlngTaxPeriod As Long
	''' <summary>
	''' The amount is a binary Double, so decimal sums can carry small rounding differences.
	''' </summary>
	Private mdblTotalAmountPayable As Double
	Private mstrScheduleRefNumber As String
	''' <summary>
	''' This acknowledgement number is kept apart from AcknowledgementId; setting either one leaves
	''' the other unchanged.
	''' </summary>
	Private mlngApproveForPaymentAckID As Long
	''' <summary>
	''' DateCreated is not filled in automatically; it stays Date.MinValue until a caller assigns
	''' it.
	''' </summary>
	Private mdtmDateCreated As Date

	Public Property PKNestTransaction As Long
		Get
			PKNestTransaction = mlngPKNestTransaction
		End Get
		Set(ByVal Value As Long)
			mlngPKNestTransaction = Value
		End Set
	End Property

	Public Property FKCompany As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property

	Public Property enmWebApiMethod As Long
		Get
			enmWebApiMethod = mlngenmWebApiMethod
		End Get
		Set(ByVal Value As Long)
			mlngenmWebApiMethod = Value
		End Set
	End Property

	Public Property enmStatus As Long
		Get
			enmStatus = mlngenmStatus
		End Get
		Set(ByVal Value As Long)
			mlngenmStatus = Value
		End Set
	End Property

	Public Property HttpStatusCode As Long
		Get
			HttpStatusCode = mlngHttpStatusCode
		End Get
		Set(ByVal Value As Long)
			mlngHttpStatusCode = Value
		End Set
	End Property

	Public Property AcknowledgementId As Long
		Get
			AcknowledgementId = mlngAcknowledgementId
		End Get
		Set(ByVal Value As Long)
			mlngAcknowledgementId = Value
		End Set
	End Property

	Public Property ExpectedCompletionTime As Date
		Get
			ExpectedCompletionTime = mdtmExpectedCompletionTime
		End Get
		Set(ByVal Value As Date)
			mdtmExpectedCompletionTime = Value
		End Set
	End Property

	Public Property NestStatus As String
		Get
			NestStatus = mstrNestStatus
		End Get
		Set(ByVal Value As String)
			mstrNestStatus = Value
		End Set
	End Property

	Public Property ResultsUri As String
		Get
			ResultsUri = mstrResultsUri
		End Get
		Set(ByVal Value As String)
			mstrResultsUri = Value
		End Set
	End Property

	Public Property ErrorCode As String
		Get
			ErrorCode = mstrErrorCode
		End Get
		Set(ByVal Value As String)
			mstrErrorCode = Value
		End Set
	End Property

	Public Property ErrorMessage As String
		Get
			ErrorMessage = mstrErrorMessage
		End Get
		Set(ByVal Value As String)
			mstrErrorMessage = Value
		End Set
	End Property

	Public Property TaxPeriod As Long
		Get
			TaxPeriod = mlngTaxPeriod
		End Get
		Set(ByVal Value As Long)
			mlngTaxPeriod = Value
		End Set
	End Property

	Public Property TotalAmountPayable As Double
		Get
			TotalAmountPayable = mdblTotalAmountPayable
		End Get
		Set(ByVal Value As Double)
			mdblTotalAmountPayable = Value
		End Set
	End Property

	Public Property ScheduleRefNumber As String
		Get
			ScheduleRefNumber = mstrScheduleRefNumber
		End Get
		Set(ByVal Value As String)
			mstrScheduleRefNumber = Value
		End Set
	End Property

	Public Property ApproveForPaymentAckID As Long
		Get
			ApproveForPaymentAckID = mlngApproveForPaymentAckID
		End Get
		Set(ByVal Value As Long)
			mlngApproveForPaymentAckID = Value
		End Set
	End Property

	Public Property DateCreated As Date
		Get
			DateCreated = mdtmDateCreated
		End Get
		Set(ByVal Value As Date)
			mdtmDateCreated = Value
		End Set
	End Property

End Class
