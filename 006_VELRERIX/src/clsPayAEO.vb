' A plain data holder. Each of the thirteen private fields sits behind a read/write property: the
' getter returns the field and the setter stores the value as given, with no validation, rounding
' or derived values. Nothing ties the fields together, so EndDate may be set before StartDate and
' Amount or AdminCharge may be negative; any such rule lives in the code that fills and reads the
' object. A new instance reads 0 for the Long and Double values, Nothing for Reason and 1 January
' 0001 for both dates until they are assigned.
Option Strict Off
Option Explicit On

''' <summary>
''' COM clients create instances through the ProgID string exactly as written in this attribute, not
''' through the class name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPayAEO")> Public Class clsPayAEO
	Private Const mstr_MODULE_NAME As String = "clsPayAEO"

    Private mlngPKPayAEO As Long
	Private mlngFKPay As Long
    Private mlngFKLUAEO As Long
    Private mlngFKEmployeeAEO As Long
    ''' <summary>
    ''' Money values are Double, a binary floating type, so a sum such as 0.1 + 0.2 gives
    ''' 0.30000000000000004; an equality test on summed amounts can miss by a tiny fraction.
    ''' </summary>
    Private mdblAmount As Double
	Private mdblBFLoanAmount As Double
    Private mdblBFLoanDeduction As Double
    Private mdblAdminCharge As Double
    Private mdblCFDeficitAmount As Double
    Private mdblCFPERAmount As Double
	Private mstrReason As String
	Private mdtmStartDate As Date
    Private mdtmEndDate As Date

    Public Property PKPayAEO() As Long
		Get
            PKPayAEO = mlngPKPayAEO
		End Get
		Set(ByVal Value As Long)
            mlngPKPayAEO = Value
		End Set
	End Property

	Public Property FKPay() As Long
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Long)
			mlngFKPay = Value
		End Set
	End Property

    Public Property FKLUAEO() As Long
		Get
            FKLUAEO = mlngFKLUAEO
		End Get
		Set(ByVal Value As Long)
            mlngFKLUAEO = Value
		End Set
	End Property

    Public Property FKEmployeeAEO() As Long
		Get
            FKEmployeeAEO = mlngFKEmployeeAEO
		End Get
		Set(ByVal Value As Long)
            mlngFKEmployeeAEO = Value
		End Set
	End Property

	Public Property Amount() As Double
		Get
			Amount = mdblAmount
		End Get
		Set(ByVal Value As Double)
			mdblAmount = Value
		End Set
	End Property

	Public Property BFLoanAmount() As Double
		Get
			BFLoanAmount = mdblBFLoanAmount
		End Get
		Set(ByVal Value As Double)
			mdblBFLoanAmount = Value
		End Set
	End Property

	Public Property BFLoanDeduction() As Double
		Get
			BFLoanDeduction = mdblBFLoanDeduction
		End Get
		Set(ByVal Value As Double)
			mdblBFLoanDeduction = Value
		End Set
	End Property

	Public Property AdminCharge() As Double
		Get
			AdminCharge = mdblAdminCharge
		End Get
		Set(ByVal Value As Double)
			mdblAdminCharge = Value
		End Set
	End Property

	Public Property CFDeficitAmount() As Double
		Get
			CFDeficitAmount = mdblCFDeficitAmount
		End Get
		Set(ByVal Value As Double)
			mdblCFDeficitAmount = Value
		End Set
	End Property

	Public Property CFPERAmount() As Double
		Get
			CFPERAmount = mdblCFPERAmount
		End Get
		Set(ByVal Value As Double)
			mdblCFPERAmount = Value
		End Set
	End Property

	Public Property Reason() As String
		Get
			Reason = mstrReason
		End Get
		Set(ByVal Value As String)
			mstrReason = Value
		End Set
	End Property

	Public Property StartDate() As Date
		Get
			StartDate = mdtmStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmStartDate = Value
		End Set
	End Property

    Public Property EndDate() As Date
		Get
            EndDate = mdtmEndDate
		End Get
		Set(ByVal Value As Date)
            mdtmEndDate = Value
		End Set
	End Property

End Class
