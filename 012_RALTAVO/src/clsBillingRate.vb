' Holds one billing rate: its key, a customer key, an hourly rate and a rate code, each as a
' read-write property with no checks. clsBillingRates creates and groups these objects.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("clsBillingRate_NET.clsBillingRate")> _
Public Class clsBillingRate


	'=======================================================================
	'clsBillingRate
	'
	'Handling for retrieval and maintenance of BillingRate and its properties.
	'=======================================================================

    Private Const mstr_MODULE_NAME As String = "clsBillingRate"

    ''' <summary>
    ''' Both key fields are Integer, a 32-bit value, so ids outside that range cannot be held here.
    ''' </summary>
    Private mlngPKBillingRate As Integer
    Private mlngFKCustomer As Integer
    ''' <summary>
    ''' The rate is a Double and is stored exactly as given. Zero or negative values are not
    ''' rejected.
    ''' </summary>
    Private mdblRatePerHour As Double
    Private mstrRateCode As String


	Public Property PKBillingRate() As Integer
		Get
            PKBillingRate = mlngPKBillingRate
		End Get
        Set(vlngNewValue As Integer)
            mlngPKBillingRate = vlngNewValue
		End Set
	End Property
    Public Property FKCustomer() As Integer
		Get
            FKCustomer = mlngFKCustomer
		End Get
        Set(vlngNewValue As Integer)
            mlngFKCustomer = vlngNewValue
		End Set
	End Property
    Public Property RatePerHour() As Double
        Get
            RatePerHour = mdblRatePerHour
        End Get
        Set(dblNewValue As Double)
            mdblRatePerHour = dblNewValue
        End Set
    End Property
	Public Property RateCode() As String
		Get
			RateCode = mstrRateCode
		End Get
		Set(strNewValue As String)
			mstrRateCode = strNewValue
		End Set
	End Property


End Class
