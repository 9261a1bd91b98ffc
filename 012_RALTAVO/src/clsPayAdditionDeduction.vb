' Holds one addition or deduction line for clsPayAdditionDeductions, whose Add creates an empty
' instance, stores it and returns it for the caller to fill. Every property is a plain Get/Set
' over its own private field, so hours, rate, amounts, loan figures, payment method, bank account,
' invoice, customer, ledger and department values and the flags come back exactly as set. No
' property derives, validates or clears any other, so callers must keep related values consistent
' themselves.
Option Strict Off
Option Explicit On


''' <summary>
''' COM clients create this class by the ProgId string in the attribute, not by the .NET class name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPayAdditionDeduction")> Public Class clsPayAdditionDeduction
	
	'-----------------------------------------------------------------------
	'Module	: clsPayAdditionDeduction
	'
	'Description	:
	'-----------------------------------------------------------------------
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeduction"
	
	'Defaults
	Private mlngPKPayAdditionDeduction As Long
	Private mlngFKPay As Long
	Private mlngFKAdditionDeduction As Long
	''' <summary>
	''' Hours does not switch which of NumberOfHours, Rate or Amount applies; all three are kept
	''' whatever the flag says.
	''' </summary>
	Private mblnHours As Boolean
	''' <summary>
	''' Amount is not calculated from NumberOfHours and Rate: 7.5 hours at a Rate of 10 leaves
	''' Amount at 0 until a caller sets it to 75.
	''' </summary>
	Private mdblNumberOfHours As Double
	Private mdblRate As Double
	Private mdblAmount As Double
	''' <summary>
	''' GrossedUpAmount is not worked out from Amount, so the two can disagree if only one is
	''' updated.
	''' </summary>
	Private mdblGrossedUpAmount As Double
	''' <summary>
	''' BFLoanAmount and BFLoanDeduction are independent Doubles; nothing subtracts one from the
	''' other or limits the deduction to the loan amount.
	''' </summary>
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	
	'-----------------------------------------------------------------------
	'Release History
	'
	'2001-05-31	Finalised Release History
	'
	'-----------------------------------------------------------------------
	'F0107115A
	'New Release Script
	'
	'F0108278 20010430
	'Current Release
	'
	'F0163755 20090212
	'Amended description of FKGeneralLedger
	'
	'F0118330 20021121
	'Base is 0114668_19.128.0.0, seq 0117171
	'
	'-----------------------------------------------------------------------
	'General Release Script
	'
	'
	'-----------------------------------------------------------------------
	
	Public Property PKPayAdditionDeduction() As Long
		Get
			PKPayAdditionDeduction = mlngPKPayAdditionDeduction
		End Get
		Set(ByVal lngNewValue As Long)
			mlngPKPayAdditionDeduction = lngNewValue
		End Set
	End Property
	
	Public Property FKPay() As Long
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKPay = lngNewValue
		End Set
	End Property
	
	Public Property FKAdditionDeduction() As Long
		Get
			FKAdditionDeduction = mlngFKAdditionDeduction
		End Get
		Set(ByVal lngNewValue As Long)
			mlngFKAdditionDeduction = lngNewValue
		End Set
	End Property
	
	Public Property Hours() As Boolean
		Get
			Hours = mblnHours
		End Get
		Set(ByVal NewValue As Boolean)
			mblnHours = NewValue
		End Set
	End Property
	
	Public Property NumberOfHours() As Double
		Get
			NumberOfHours = mdblNumberOfHours
		End Get
		Set(ByVal dblNewValue As Double)
			mdblNumberOfHours = dblNewValue
		End Set
	End Property
	
	Public Property Rate() As Double
		Get
			Rate = mdblRate
		End Get
		Set(ByVal dblNewValue As Double)
			mdblRate = dblNewValue
		End Set
	End Property
	
	Public Property Amount() As Double
		Get
			Amount = mdblAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblAmount = dblNewValue
		End Set
	End Property
	
	Public Property GrossedUpAmount() As Double
		Get
			GrossedUpAmount = mdblGrossedUpAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblGrossedUpAmount = dblNewValue
		End Set
	End Property
	
	Public Property BFLoanAmount() As Double
		Get
			BFLoanAmount = mdblBFLoanAmount
		End Get
		Set(ByVal dblNewValue As Double)
			mdblBFLoanAmount = dblNewValue
		End Set
	End Property
	
	Public Property BFLoanDeduction() As Double
		Get
			BFLoanDeduction = mdblBFLoanDeduction
		End Get
		Set(ByVal dblNewValue As Double)
			mdblBFLoanDeduction = dblNewValue
		End Set
	End Property
	
    ''' <summary>
    ''' Fields from here on sit next to their properties instead of with those above; they behave
    ''' the same, starting at 0, False or Nothing until set.
    ''' </summary>
    Private mlngFKLUPaymentMethod As Long
    Public Property FKLUPaymentMethod() As Long

        Get

            FKLUPaymentMethod = mlngFKLUPaymentMethod

        End Get
        Set(ByVal lngNewValue As Long)

            mlngFKLUPaymentMethod = lngNewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mlngFKBankAccount As Long
    Public Property FKBankAccount() As Long

        Get

            FKBankAccount = mlngFKBankAccount

        End Get
        Set(ByVal lngNewValue As Long)

            mlngFKBankAccount = lngNewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mblnInvoice As Boolean
    ''' <summary>
    ''' Invoice and InvoiceNumber are independent: a number can be set while Invoice is False, and
    ''' turning Invoice on assigns no number.
    ''' </summary>
    Public Property Invoice() As Boolean

        Get

            Invoice = mblnInvoice

        End Get
        Set(ByVal NewValue As Boolean)

            mblnInvoice = NewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mblnCISDedn As Boolean
    ''' <summary>
    ''' CISDedn, UmbrellaExp and SalaryExchange are plain Boolean flags; setting one does not change
    ''' Amount or any other property.
    ''' </summary>
    Public Property CISDedn() As Boolean

        Get

            CISDedn = mblnCISDedn

        End Get
        Set(ByVal NewValue As Boolean)

            mblnCISDedn = NewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mlngFKCustomer As Long
    Public Property FKCustomer() As Long

        Get

            FKCustomer = mlngFKCustomer

        End Get
        Set(ByVal lngNewValue As Long)

            mlngFKCustomer = lngNewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mlngFKBillingRate As Long
    Public Property FKBillingRate() As Long

        Get

            FKBillingRate = mlngFKBillingRate

        End Get
        Set(ByVal lngNewValue As Long)

            mlngFKBillingRate = lngNewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mstrPayandBillRef As String
    ''' <summary>
    ''' PayandBillRef and VarName start as Nothing, so calling a string method such as Length on an
    ''' unset value raises NullReferenceException.
    ''' </summary>
    Public Property PayandBillRef() As String

        Get

            PayandBillRef = mstrPayandBillRef

        End Get
        Set(ByVal strNewValue As String)

            mstrPayandBillRef = strNewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mblnUmbrellaExp As Boolean
    Public Property UmbrellaExp() As Boolean

        Get

            UmbrellaExp = mblnUmbrellaExp

        End Get
        Set(ByVal NewValue As Boolean)

            mblnUmbrellaExp = NewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mlngInvoiceNumber As Long
    Public Property InvoiceNumber() As Long

        Get

            InvoiceNumber = mlngInvoiceNumber

        End Get
        Set(ByVal lngNewValue As Long)

            mlngInvoiceNumber = lngNewValue

        End Set
    End Property

    'UMBRELLA Feature
    Private mstrVarName As String
    Public Property VarName() As String

        Get

            VarName = mstrVarName

        End Get
        Set(ByVal strNewValue As String)

            mstrVarName = strNewValue

        End Set
    End Property

    '(F0106026 20010412)
    Private mlngFKGeneralLedger As Long
    Public Property FKGeneralLedger() As Long

        Get

            FKGeneralLedger = mlngFKGeneralLedger

        End Get
        Set(ByVal lngNewValue As Long)

            mlngFKGeneralLedger = lngNewValue

        End Set
    End Property

    '(F0136114 20040329)
    Private mlngFKDepartment As Long
    Public Property FKDepartment() As Long

        Get

            FKDepartment = mlngFKDepartment

        End Get
        Set(ByVal lngNewValue As Long)

            mlngFKDepartment = lngNewValue

        End Set
    End Property

    '(F0142195 20040909)
    Private mblnSalaryExchange As Boolean
    Public Property SalaryExchange() As Boolean

        Get

            SalaryExchange = mblnSalaryExchange

        End Get
        Set(ByVal NewValue As Boolean)

            mblnSalaryExchange = NewValue

        End Set
    End Property
End Class
