''' <summary>
''' Holds one record of values, each read and written straight through a private field with no
''' checks: three Long keys, two Date stamps, a pay frequency string and a from/to period pair. The
''' ProgId attribute names the class for COM callers.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsReportFPSSubmission")>
Public Class clsReportFPSSubmission
	
	Const mstr_MODULE_NAME As String = "clsReportFPSSubmission"
	
	Private mlngPKReportFPSSubmission As Long
	Private mlngFKCompany As Long
	Private mlngFKUser As Long
	''' <summary>
	''' Date fields start at Date.MinValue until set, so an unset stamp compares earlier than any
	''' real date.
	''' </summary>
	Private mdtmLastFPSDateTime As Date
	Private mdtmLastCalculationDateTime As Date
	''' <summary>
	''' PayFrequency is free text, and no list of allowed values is checked here.
	''' </summary>
	Private mstrPayFrequency As String
	''' <summary>
	''' FromPeriod and ToPeriod are set independently, and nothing here requires FromPeriod to be no
	''' greater than ToPeriod.
	''' </summary>
	Private mlngFromPeriod As Long
	Private mlngToPeriod As Long
	
	
	Public Property PKReportFPSSubmission() As Long
		Get
			PKReportFPSSubmission = mlngPKReportFPSSubmission
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPKReportFPSSubmission = lngNewValue
		End Set
	End Property
	
	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKCompany = lngNewValue
		End Set
	End Property
	
	Public Property FKUser() As Long
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKUser = lngNewValue
		End Set
	End Property
	
	Public Property LastFPSDateTime() As Date
		Get
			LastFPSDateTime = mdtmLastFPSDateTime
		End Get
		Set(ByVal dtmNewValue As Date)
			mdtmLastFPSDateTime = dtmNewValue
		End Set
	End Property
	
	Public Property LastCalculationDateTime() As Date
		Get
			LastCalculationDateTime = mdtmLastCalculationDateTime
		End Get
		Set(ByVal dtmNewValue As Date)
			mdtmLastCalculationDateTime = dtmNewValue
		End Set
	End Property
	
	Public Property PayFrequency() As String
		Get
			PayFrequency = mstrPayFrequency
		End Get
		Set(ByVal strNewValue As String)
			mstrPayFrequency = strNewValue
		End Set
	End Property
	
	Public Property FromPeriod() As Long
		Get
			FromPeriod = mlngFromPeriod
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFromPeriod = lngNewValue
		End Set
	End Property
	
	Public Property ToPeriod() As Long
		Get
			ToPeriod = mlngToPeriod
		End Get
		Set(ByVal lngNewValue As Long)
			mlngToPeriod = lngNewValue
		End Set
	End Property
End Class
