' Holds twenty-four values behind read/write properties with no checks. Each getter returns
' exactly what the last setter stored. No property is computed from another: Amount is not derived
' from NumberOfHours × Rate, and GrossedUpAmount is not derived from Amount. So with Hours True,
' NumberOfHours 7.5 and Rate 10, the object still reports whatever Amount was last set, which is 0
' on a new instance rather than 75. Keeping these fields consistent is left entirely to the code
' that fills the object and to whoever reads it back.
Option Strict Off
Option Explicit On

''' <summary>
''' There is no ProgId attribute on this class, so COM registration falls back to the default ProgID
''' built from the namespace and class name.
''' </summary>
Public Class clsPayAdditionDeduction
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeduction"

	Private mlngPKPayAdditionDeduction As Long
	Private mlngFKPay As Long
	Private mlngFKAdditionDeduction As Long
	''' <summary>
	''' Hours is only a stored flag; the class does not itself switch between an hours-based amount
	''' and a fixed one when it changes.
	''' </summary>
	Private mblnHours As Boolean
	Private mdblNumberOfHours As Double
	''' <summary>
	''' Rate and OriginalRateForVar are separate fields. Setting Rate leaves OriginalRateForVar
	''' unchanged, so a caller that wants to keep the earlier rate must copy it across before
	''' overwriting Rate.
	''' </summary>
	Private mdblRate As Double
	Private mdblAmount As Double
	Private mdblGrossedUpAmount As Double
    Private mdblBFLoanAmount As Double
    Private mdblBFLoanDeduction As Double
    ''' <summary>
    ''' The identifier-like Long fields from here down are stored verbatim. They are 0 on a new
    ''' instance, and nothing here tells 0 apart from an assigned identifier or checks that a value
    ''' refers to anything.
    ''' </summary>
    Private mlngFKLUPaymentMethod As Long
	Private mlngFKBankAccount As Long
    ''' <summary>
    ''' The five Boolean flags default to False and do not interact; for example, Invoice can be
    ''' True while InvoiceNumber is still 0.
    ''' </summary>
    Private mblnInvoice As Boolean
    Private mblnCISDedn As Boolean
    Private mlngFKCustomer As Long
    Private mlngFKBillingRate As Long
    ''' <summary>
    ''' The String fields start as Nothing, not an empty string. Len returns 0 for either, but
    ''' calling a method such as Trim on the value throws NullReferenceException while it is still
    ''' Nothing.
    ''' </summary>
    Private mstrPayandBillRef As String
    Private mblnUmbrellaExp As Boolean
    Private mlngInvoiceNumber As Long
    Private mstrVarName As String
    Private mlngFKGeneralLedger As Long
    Private mlngFKDepartment As Long
    Private mblnSalaryExchange As Boolean
    Private mdblOriginalRateForVar As Double

	Public Property PKPayAdditionDeduction() As Long
		Get
			PKPayAdditionDeduction = mlngPKPayAdditionDeduction
		End Get
		Set(ByVal Value As Long)
			mlngPKPayAdditionDeduction = Value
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

	Public Property FKAdditionDeduction() As Long
		Get
			FKAdditionDeduction = mlngFKAdditionDeduction
		End Get
		Set(ByVal Value As Long)
			mlngFKAdditionDeduction = Value
		End Set
	End Property

	Public Property Hours() As Boolean
		Get
			Hours = mblnHours
		End Get
		Set(ByVal Value As Boolean)
			mblnHours = Value
		End Set
	End Property

	Public Property NumberOfHours() As Double
		Get
			NumberOfHours = mdblNumberOfHours
		End Get
		Set(ByVal Value As Double)
			mdblNumberOfHours = Value
		End Set
	End Property

	Public Property Rate() As Double
		Get
			Rate = mdblRate
		End Get
		Set(ByVal Value As Double)
			mdblRate = Value
		End Set
	End Property

	''' <summary>
	''' The setter accepts any Double, including negative values and zero; the class gives the sign
	''' no meaning of its own.
	''' </summary>
	Public Property Amount() As Double
		Get
			Amount = mdblAmount
		End Get
		Set(ByVal Value As Double)
			mdblAmount = Value
		End Set
	End Property

	Public Property GrossedUpAmount() As Double
		Get
			GrossedUpAmount = mdblGrossedUpAmount
		End Get
		Set(ByVal Value As Double)
			mdblGrossedUpAmount = Value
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

    Public Property FKLUPaymentMethod() As Long
		Get
			FKLUPaymentMethod = mlngFKLUPaymentMethod
		End Get
		Set(ByVal Value As Long)
			mlngFKLUPaymentMethod = Value
		End Set
	End Property

	Public Property FKBankAccount() As Long
		Get
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(ByVal Value As Long)
			mlngFKBankAccount = Value
		End Set
	End Property

    Public Property Invoice() As Boolean
        Get
            Invoice = mblnInvoice
        End Get
        Set(ByVal Value As Boolean)
            mblnInvoice = Value
        End Set
    End Property

    Public Property CISDedn() As Boolean
        Get
            CISDedn = mblnCISDedn
        End Get
        Set(ByVal Value As Boolean)
            mblnCISDedn = Value
        End Set
    End Property

    Public Property FKCustomer() As Long
        Get
            FKCustomer = mlngFKCustomer
        End Get
        Set(ByVal Value As Long)
            mlngFKCustomer = Value
        End Set
    End Property

    Public Property FKBillingRate() As Long
        Get
            FKBillingRate = mlngFKBillingRate
        End Get
        Set(ByVal Value As Long)
            mlngFKBillingRate = Value
        End Set
    End Property

    Public Property PayandBillRef() As String
        Get
            PayandBillRef = mstrPayandBillRef
        End Get
        Set(ByVal Value As String)
            mstrPayandBillRef = Value
        End Set
    End Property

    Public Property UmbrellaExp() As Boolean
        Get
            UmbrellaExp = mblnUmbrellaExp
        End Get
        Set(ByVal Value As Boolean)
            mblnUmbrellaExp = Value
        End Set
    End Property

    Public Property InvoiceNumber() As Long
        Get
            InvoiceNumber = mlngInvoiceNumber
        End Get
        Set(ByVal Value As Long)
            mlngInvoiceNumber = Value
        End Set
    End Property

    Public Property VarName() As String
        Get
            VarName = mstrVarName
        End Get
        Set(ByVal Value As String)
            mstrVarName = Value
        End Set
    End Property

    Public Property FKGeneralLedger() As Long
        Get
            FKGeneralLedger = mlngFKGeneralLedger
        End Get
        Set(ByVal Value As Long)
            mlngFKGeneralLedger = Value
        End Set
    End Property

    Public Property FKDepartment() As Long
        Get
            FKDepartment = mlngFKDepartment
        End Get
        Set(ByVal Value As Long)
            mlngFKDepartment = Value
        End Set
    End Property

    Public Property SalaryExchange() As Boolean
        Get
            SalaryExchange = mblnSalaryExchange
        End Get
        Set(ByVal Value As Boolean)
            mblnSalaryExchange = Value
        End Set
    End Property

    Public Property OriginalRateForVar() As Double
        Get
            OriginalRateForVar = mdblOriginalRateForVar
        End Get
        Set(ByVal Value As Double)
            mdblOriginalRateForVar = Value
        End Set
    End Property

End Class
