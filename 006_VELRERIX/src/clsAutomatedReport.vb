' Holds one record of plain values: a key, three foreign-key numbers, a Boolean flag and an action
' code. Each is exposed through a property that reads or writes one private field, without checks
' or side effects.
Imports System.Runtime.InteropServices

''' <summary>
''' The ProgId is the name COM clients use to create this class once the assembly is registered for
''' COM interop.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsAutomatedReport")> _
Public Class clsAutomatedReport
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsAutomatedReport"
	
	'## MEMBER VARIABLES
	Private mlngPKAutomatedReport As Long
	Private mlngFKCompany As Long
	Private mlngFKPayFrequency As Long
	Private mlngFKReportID As Long
	''' <summary>
	''' False until a caller sets it.
	''' </summary>
	Private mblnYTD As Boolean
	''' <summary>
	''' Kept as a raw Long. No action values are defined or checked here, so any number that is set
	''' is returned unchanged.
	''' </summary>
	Private mlngReportAction As Long
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public Property PKAutomatedReport() As Long
		Get
			'## PKAutomatedReport getter
			PKAutomatedReport = mlngPKAutomatedReport
		End Get
		Set(Value As Long)
			'## PKAutomatedReport setter
			mlngPKAutomatedReport = Value
		End Set
	End Property
	
	Public Property FKCompany() As Long
		Get
			'## FKCompany getter
			FKCompany = mlngFKCompany
		End Get
		Set(Value As Long)
			'## FKCompany setter
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKPayFrequency() As Long
		Get
			'## FKPayFrequency getter
			FKPayFrequency = mlngFKPayFrequency
		End Get
		Set(Value As Long)
			'## FKPayFrequency setter
			mlngFKPayFrequency = Value
		End Set
	End Property
	
	Public Property FKReportID() As Long
		Get
			'## FKReportID getter
			FKReportID = mlngFKReportID
		End Get
		Set(Value As Long)
			'## FKReportID setter
			mlngFKReportID = Value
		End Set
	End Property
	
	Public Property YTD() As Boolean
		Get
			'## YTD getter
			YTD = mblnYTD
		End Get
		Set(Value As Boolean)
			'## YTD setter
			mblnYTD = Value
		End Set
	End Property
	
	Public Property ReportAction() As Long
		Get
			'## ReportAction getter
			ReportAction = mlngReportAction
		End Get
		Set(Value As Long)
			'## ReportAction setter
			mlngReportAction = Value
		End Set
	End Property
	
End Class
