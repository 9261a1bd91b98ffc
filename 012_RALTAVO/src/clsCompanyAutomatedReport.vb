Option Strict Off
Option Explicit On

''' <summary>
''' One automated report run setting for a company. Values are stored as given and no property
''' checks ranges or links, so CheckingReport and FinalReport can both be True or both be False at
''' once.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyAutomatedReport")> Public Class clsCompanyAutomatedReport

	Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReport"

	'local variable(s) to hold property value(s)
	Private mlngPKCompanyAutomatedReport As Long
	'local variable(s) to hold property value(s)
	Private mlngFKCompany As Long
	'local variable(s) to hold property value(s)
	Private mlngReportNumber As Long
	'local variable(s) to hold property value(s)
	Private mlngEnumAction As Long
	'local variable(s) to hold property value(s)
	Private mblnCheckingReport As Boolean
	'local variable(s) to hold property value(s)
	Private mblnFinalReport As Boolean
	'local variable(s) to hold property value(s)
	Private mlngFKLUPayFrequency As Long
	'local variable(s) to hold property value(s)
	Private mlngenmRecipient As Long

	Public Property PKCompanyAutomatedReport() As Long
		Get
			PKCompanyAutomatedReport = mlngPKCompanyAutomatedReport
		End Get
		Set(ByVal Value As Long)
			mlngPKCompanyAutomatedReport = Value
		End Set
	End Property

	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property

	Public Property ReportNumber() As Long
		Get
			ReportNumber = mlngReportNumber
		End Get
		Set(ByVal Value As Long)
			mlngReportNumber = Value
		End Set
	End Property

	''' <summary>
	''' Held as a raw Long rather than an enum type, so any number is accepted.
	''' </summary>
	Public Property EnumAction() As Long
		Get
			EnumAction = mlngEnumAction
		End Get
		Set(ByVal Value As Long)
			mlngEnumAction = Value
		End Set
	End Property

	Public Property CheckingReport() As Boolean
		Get
			CheckingReport = mblnCheckingReport
		End Get
		Set(ByVal Value As Boolean)
			mblnCheckingReport = Value
		End Set
	End Property

	Public Property FinalReport() As Boolean
		Get
			FinalReport = mblnFinalReport
		End Get
		Set(ByVal Value As Boolean)
			mblnFinalReport = Value
		End Set
	End Property

	Public Property FKLUPayFrequency() As Long
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Long)
			mlngFKLUPayFrequency = Value
		End Set
	End Property

	''' <summary>
	''' Also a raw Long; an unrecognised value passes through unchanged.
	''' </summary>
	Public Property enmRecipient() As Long
		Get
			enmRecipient = mlngenmRecipient
		End Get
		Set(ByVal Value As Long)
			mlngenmRecipient = Value
		End Set
	End Property
End Class
