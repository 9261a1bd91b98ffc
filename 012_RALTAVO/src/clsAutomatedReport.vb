''' <summary>
''' COM callers create this class by this ProgId. A plain record: each property stores and returns
''' its value with no check.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAutomatedReport")> _
Public Class clsAutomatedReport
	Private Const mstr_MODULE_NAME As String = "clsAutomatedReport"
	
	''' <summary>
	''' Every Long starts at 0 and YTD at False on a new object, so a record never assigned reads as
	''' key 0.
	''' </summary>
	Private mlngPKAutomatedReport As Long 'local copy
	Private mlngFKCompany As Long 'local copy
	Private mlngFKPayFrequency As Long 'local copy
	Private mlngFKReportID As Long 'local copy
	Private mblnYTD As Boolean 'local copy
	Private mlngReportAction As Long 'local copy
	
	
	''' <summary>
	''' Long is 64-bit here; any value, including 0 or a negative number, is stored as given.
	''' </summary>
	Property PKAutomatedReport() As Long
		' *************************************************
		' Name        : PKAutomatedReport
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngPKAutomatedReport Long
		' *************************************************
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKAutomatedReport
			PKAutomatedReport = mlngPKAutomatedReport
		End Get
		
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.PKAutomatedReport = 5
			mlngPKAutomatedReport = Value
		End Set
	End Property
	
	''' <summary>
	''' FKCompany, FKPayFrequency and FKReportID are stored without any lookup or check, so a value
	''' with no match elsewhere is kept unchanged.
	''' </summary>
	Property FKCompany() As Long
		' *************************************************
		' Name        : FKCompany
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKCompany Long
		' *************************************************
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.FKCompany
			FKCompany = mlngFKCompany
		End Get
		
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.FKCompany = 5
			mlngFKCompany = Value
		End Set
	End Property
	
	Property FKPayFrequency() As Long
		' *************************************************
		' Name        : FKPayFrequency
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKPayFrequency Long
		' *************************************************
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.FKPayFrequency
			FKPayFrequency = mlngFKPayFrequency
		End Get
		
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.FKPayFrequency = 5
			mlngFKPayFrequency = Value
		End Set
	End Property
	
	Property FKReportID() As Long
		' *************************************************
		' Name        : FKReportID
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKReportID Long
		' *************************************************
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.FKReportID
			FKReportID = mlngFKReportID
		End Get
		
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.FKReportID = 5
			mlngFKReportID = Value
		End Set
	End Property
	
	''' <summary>
	''' Defaults to False until set.
	''' </summary>
	Property YTD() As Boolean
		' *************************************************
		' Name        : YTD
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mblnYTD Boolean
		' *************************************************
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.YTD
			YTD = mblnYTD
		End Get
		
		Set(ByVal Value As Boolean)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.YTD = True
			mblnYTD = Value
		End Set
	End Property
	
	''' <summary>
	''' Stored as a plain Long with no range check; any number set is returned unchanged.
	''' </summary>
	Property ReportAction() As Long
		' *************************************************
		' Name        : ReportAction
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngReportAction Long
		' *************************************************
		Get
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.ReportAction
			ReportAction = mlngReportAction
		End Get
		
		Set(ByVal Value As Long)
			'used when assigning a value to the property, on the left side of an assignment.
			'Syntax: X.ReportAction = 5
			mlngReportAction = Value
		End Set
	End Property
End Class
