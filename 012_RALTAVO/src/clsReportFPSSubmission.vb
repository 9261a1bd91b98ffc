''' <summary>
''' Holds one FPS submission report row for a company and user: two date-times, a pay frequency
''' string and a period range, each stored and returned unchanged by its property.
''' clsReportFPSSubmissions.Add creates instances and keeps them in a
''' Microsoft.VisualBasic.Collection, keyed when a non-empty key is given. COM clients create the
''' class by the ProgId in the attribute.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportFPSSubmission")> _
Public Class clsReportFPSSubmission
	
	'------------------------------------------------------------------------------------------------------------
	'   NOT APPLICABLE
	'
	'   ˁ CLASS VERSION 4.1.3.0
	'
	'   ESTABLISHMENT CLASS MODULE
	'
	'------------------------------------------------------------------------------------------------------------
	
	Const mstr_MODULE_NAME As String = "clsReportFPSSubmission"
	
	'------------------------------------------------------------------------------------------------------------
	
	' OBJECT PROPERTIES
	
	Private mlngPKReportFPSSubmission As Long
	Private mlngFKCompany As Long
	Private mlngFKUser As Long
	''' <summary>
	''' Both date-times start as Date.MinValue, so a row that was never filled reads as that value
	''' rather than as Nothing.
	''' </summary>
	Private mdtmLastFPSDateTime As Date
	Private mdtmLastCalculationDateTime As Date
	''' <summary>
	''' PayFrequency is free text that is never checked against any list of frequencies.
	''' </summary>
	Private mstrPayFrequency As String
	''' <summary>
	''' FromPeriod is never checked against ToPeriod, so setting 5 and 3 keeps that reversed range,
	''' and a caller's For loop from FromPeriod To ToPeriod then runs no iterations.
	''' </summary>
	Private mlngFromPeriod As Long
	Private mlngToPeriod As Long
	
	'------------------------------------------------------------------------------------------------------------
	
	Public Property PKReportFPSSubmission() As Long
		Get 
			PKReportFPSSubmission = mlngPKReportFPSSubmission
		End Get
		Set 
			mlngPKReportFPSSubmission = Value
		End Set
	End Property

	Public Property FKCompany() As Long
		Get 
			FKCompany = mlngFKCompany
		End Get
		Set 
			mlngFKCompany = Value
		End Set
	End Property

	Public Property FKUser() As Long
		Get 
			FKUser = mlngFKUser
		End Get
		Set 
			mlngFKUser = Value
		End Set
	End Property

	Public Property LastFPSDateTime() As Date
		Get 
			LastFPSDateTime = mdtmLastFPSDateTime
		End Get
		Set 
			mdtmLastFPSDateTime = Value
		End Set
	End Property

	Public Property LastCalculationDateTime() As Date
		Get 
			LastCalculationDateTime = mdtmLastCalculationDateTime
		End Get
		Set 
			mdtmLastCalculationDateTime = Value
		End Set
	End Property

	Public Property PayFrequency() As String
		Get 
			PayFrequency = mstrPayFrequency
		End Get
		Set 
			mstrPayFrequency = Value
		End Set
	End Property

	Public Property FromPeriod() As Long
		Get 
			FromPeriod = mlngFromPeriod
		End Get
		Set 
			mlngFromPeriod = Value
		End Set
	End Property

	Public Property ToPeriod() As Long
		Get 
			ToPeriod = mlngToPeriod
		End Get
		Set 
			mlngToPeriod = Value
		End Set
	End Property

	'------------------------------------------------------------------------------------------------------------
	
End Class
