''' <summary>
''' Holds pension figures for one pay record: key and link values, three numbered fund slots that
''' each carry a name and two Double amounts (MPEE and MPER), and a whole-number
''' PensionCalculationOperation. clsTempPayslipPensionss.Add creates these with defaults, and each
''' property only stores and returns its field, so no pension value is calculated in this class.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsTempPayslipPensions")> _
Public Class clsTempPayslipPensions
	
	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsTempPayslipPensions"
	
	'local variable(s) to hold property value(s)
	Private mlngPKTempPayslipPensions As Long
	Private mlngFKUser As Long
	Private mlngFKPay As Long
	Private mlngPayWM As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' The fund name starts as Nothing; slots 2 and 3 repeat this name-plus-two-amounts pattern as
	''' separate fields.
	''' </summary>
	Private mstrPensionFundName1 As String
	''' <summary>
	''' MPEE1 and MPER1 are stored independently; neither is derived from the other or from the fund
	''' name, and both read 0 until set.
	''' </summary>
	Private mdblMPEE1 As Double
	Private mdblMPER1 As Double
	Private mstrPensionFundName2 As String
	Private mdblMPEE2 As Double
	Private mdblMPER2 As Double
	Private mstrPensionFundName3 As String
	Private mdblMPEE3 As Double
	Private mdblMPER3 As Double
	''' <summary>
	''' A Long with no range check or mapping here; any value, including the default 0, is stored as
	''' given, and what each value selects is left to the code that reads it.
	''' </summary>
	Private mlngPensionCalculationOperation As Long

	Public Property PKTempPayslipPensions() As Long
		Get
			PKTempPayslipPensions = mlngPKTempPayslipPensions
		End Get
		Set(ByVal lngData As Long)
			mlngPKTempPayslipPensions = lngData
		End Set
	End Property

	Public Property FKUser() As Long
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngData As Long)
			mlngFKUser = lngData
		End Set
	End Property

	Public Property FKPay() As Long
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal lngData As Long)
			mlngFKPay = lngData
		End Set
	End Property

	Public Property PayWM() As Long
		Get
			PayWM = mlngPayWM
		End Get
		Set(ByVal lngData As Long)
			mlngPayWM = lngData
		End Set
	End Property

	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngData As Long)
			mlngFKEmployee = lngData
		End Set
	End Property

	Public Property PensionFundName1() As String
		Get
			PensionFundName1 = mstrPensionFundName1
		End Get
		Set(ByVal strData As String)
			mstrPensionFundName1 = strData
		End Set
	End Property

	''' <summary>
	''' The setter's parameter is named lngData but typed Double, so fractional values are stored
	''' unrounded.
	''' </summary>
	Public Property MPEE1() As Double
		Get
			MPEE1 = mdblMPEE1
		End Get
		Set(ByVal lngData As Double)
			mdblMPEE1 = lngData
		End Set
	End Property

	Public Property MPER1() As Double
		Get
			MPER1 = mdblMPER1
		End Get
		Set(ByVal lngData As Double)
			mdblMPER1 = lngData
		End Set
	End Property

	Public Property PensionFundName2() As String
		Get
			PensionFundName2 = mstrPensionFundName2
		End Get
		Set(ByVal strData As String)
			mstrPensionFundName2 = strData
		End Set
	End Property

	Public Property MPEE2() As Double
		Get
			MPEE2 = mdblMPEE2
		End Get
		Set(ByVal lngData As Double)
			mdblMPEE2 = lngData
		End Set
	End Property

	Public Property MPER2() As Double
		Get
			MPER2 = mdblMPER2
		End Get
		Set(ByVal lngData As Double)
			mdblMPER2 = lngData
		End Set
	End Property

	Public Property PensionFundName3() As String
		Get
			PensionFundName3 = mstrPensionFundName3
		End Get
		Set(ByVal strData As String)
			mstrPensionFundName3 = strData
		End Set
	End Property

	Public Property MPEE3() As Double
		Get
			MPEE3 = mdblMPEE3
		End Get
		Set(ByVal lngData As Double)
			mdblMPEE3 = lngData
		End Set
	End Property

	Public Property MPER3() As Double
		Get
			MPER3 = mdblMPER3
		End Get
		Set(ByVal lngData As Double)
			mdblMPER3 = lngData
		End Set
	End Property

	Public Property PensionCalculationOperation() As Long
		Get
			PensionCalculationOperation = mlngPensionCalculationOperation
		End Get
		Set(ByVal lngData As Long)
			mlngPensionCalculationOperation = lngData
		End Set
	End Property

End Class
