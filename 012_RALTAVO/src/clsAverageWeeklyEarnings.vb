''' <summary>
''' COM callers create this class by this ProgId. One gross pay figure per payslip date, with no
''' checks on any value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAverageWeeklyEarnings")> _
Public Class clsAverageWeeklyEarnings
	Private Const mstr_MODULE_NAME As String = "clsAverageWeeklyEarnings"
	
	Private mlngPKAverageWeeklyEarnings As Long
	Private mlngFKEmployee As Long
	Private mlngFKUser As Long
	''' <summary>
	''' Unset, this reads as 1 January 0001 at midnight, since a Date cannot be Nothing.
	''' </summary>
	Private mdtmPayslipDate As Date
	''' <summary>
	''' Double holds binary fractions, so an amount such as 0.10 is stored approximately and sums of
	''' many amounts can differ in the last places.
	''' </summary>
	Private mdblGrossPay As Double
	
	
	''' <summary>
	''' Long is 64-bit; a new record holds 0 here.
	''' </summary>
	Property PKAverageWeeklyEarnings() As Long
		' *************************************************
		' Name        : PKAverageWeeklyEarnings
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngPKAverageWeeklyEarnings Long
		' *************************************************
		Get
			' Assign the property value
			PKAverageWeeklyEarnings = mlngPKAverageWeeklyEarnings
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngPKAverageWeeklyEarnings = Value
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
	
	Property FKUser() As Long
		' *************************************************
		' Name        : FKUser
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKUser Long
		' *************************************************
		Get
			' Assign the property value
			FKUser = mlngFKUser
		End Get
		
		Set(ByVal Value As Long)
			' Assign the property value
			mlngFKUser = Value
		End Set
	End Property
	
	Property PayslipDate() As Date
		' *************************************************
		' Name        : PayslipDate
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdtmPayslipDate Date
		' *************************************************
		Get
			' Assign the property value
			PayslipDate = mdtmPayslipDate
		End Get
		
		Set(ByVal Value As Date)
			' Assign the property value
			mdtmPayslipDate = Value
		End Set
	End Property
	
	''' <summary>
	''' Zero or negative pay is stored as given.
	''' </summary>
	Property GrossPay() As Double
		' *************************************************
		' Name        : GrossPay
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mdblGrossPay Double
		' *************************************************
		Get
			' Assign the property value
			GrossPay = mdblGrossPay
		End Get
		
		Set(ByVal Value As Double)
			' Assign the property value
			mdblGrossPay = Value
		End Set
	End Property
End Class
