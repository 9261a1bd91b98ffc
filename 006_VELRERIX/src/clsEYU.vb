Option Strict On
Option Explicit On

''' <summary>
''' Year-end pay and tax figures for one employee in one tax year. No property checks sign, range or
''' consistency with another, so any combination of values can be stored. Option Strict On applies,
''' so narrowing conversions into these fields must be explicit.
''' </summary>
Public Class clsEYU

	'local constant(s)
	Private Const mstr_MODULE_NAME As String = "clsEYU"

	'local variable(s) to hold property value(s)
	Private mlngPKEYU As Long
	Private mlngFKEmployee As Long
	Private mlngFKLUTaxYear As Long
	''' <summary>
	''' Defaults to 0 until assigned, like every Long field here.
	''' </summary>
	Private mlngFKRTILog As Long
	''' <summary>
	''' Money amounts are Double, which cannot hold most decimal fractions exactly, so 0.1 + 0.2
	''' gives 0.30000000000000004. Round to two decimal places before comparing or totalling.
	''' </summary>
	Private mdblTaxableGross As Double
	Private mdblTaxPaid As Double
	''' <summary>
	''' Held apart from TaxPaid, and neither is derived from the other or from TaxableGross.
	''' </summary>
	Private mdblStudentLoan As Double
	''' <summary>
	''' The statutory payment fields SSP through ASPP, and SPP and ShPP further down, are all
	''' separate values. Nothing here sums them or checks them against TaxableGross.
	''' </summary>
	Private mdblSSP As Double
	Private mdblSMP As Double
	Private mdblSAP As Double
	Private mdblOSPP As Double
	Private mdblASPP As Double
	''' <summary>
	''' Nothing until set. No format is checked, so an empty, lowercase or padded code is stored
	''' exactly as given.
	''' </summary>
	Private mstrTaxCode As String
	''' <summary>
	''' Triv1, Triv2 and Triv3 are independent fields. Setting one never changes the others or any
	''' total.
	''' </summary>
	Private mdblTriv1 As Double
	Private mdblTriv2 As Double
	Private mdblTriv3 As Double
	Private mdblSPP As Double
	Private mdblShPP As Double
	''' <summary>
	''' The two pension contribution figures are stored separately and are never added together or
	''' compared here.
	''' </summary>
	Private mdblEePenContsPaidUnderNPA As Double
	Private mdblEePenContsNotPaidUnderNPA As Double

	Public Property PKEYU() As Long
		'used when retrieving value of a property, on the left side of an assignment.
		Get 
			PKEYU = mlngPKEYU
		End Get
		'used when assigning a value to the property, on the right side of an assignment.
		Set(ByVal Value As Long)
			mlngPKEYU = Value
		End Set
	End Property

    Public Property FKEmployee() As Long
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKEmployee = mlngFKEmployee
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property FKLUTaxYear() As Long
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKLUTaxYear = mlngFKLUTaxYear
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Long)
            mlngFKLUTaxYear = Value
        End Set
    End Property

    Public Property FKRTILog() As Long
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKRTILog = mlngFKRTILog
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Long)
            mlngFKRTILog = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts zero and negative values unchanged.
    ''' </summary>
    Public Property TaxableGross() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            TaxableGross = mdblTaxableGross
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblTaxableGross = Value
        End Set
    End Property

    Public Property TaxPaid() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            TaxPaid = mdblTaxPaid
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblTaxPaid = Value
        End Set
    End Property

    Public Property StudentLoan() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            StudentLoan = mdblStudentLoan
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblStudentLoan = Value
        End Set
    End Property

    Public Property SSP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            SSP = mdblSSP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblSSP = Value
        End Set
    End Property

    Public Property SMP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            SMP = mdblSMP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblSMP = Value
        End Set
    End Property

    Public Property SAP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            SAP = mdblSAP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblSAP = Value
        End Set
    End Property


    Public Property OSPP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            OSPP = mdblOSPP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblOSPP = Value
        End Set
    End Property

    Public Property ASPP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ASPP = mdblASPP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblASPP = Value
        End Set
    End Property

    Public Property TaxCode() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            TaxCode = mstrTaxCode
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrTaxCode = Value
        End Set
    End Property

    Public Property Triv1() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            Triv1 = mdblTriv1
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal value As Double)
            mdblTriv1 = value
        End Set
    End Property

    Public Property Triv2() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            Triv2 = mdblTriv2
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal value As Double)
            mdblTriv2 = value
        End Set
    End Property

    Public Property Triv3() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            Triv3 = mdblTriv3
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal value As Double)
            mdblTriv3 = value
        End Set
    End Property

    Public Property SPP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            SPP = mdblSPP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblSPP = Value
        End Set
    End Property

    Public Property ShPP() As Double
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ShPP = mdblShPP
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Double)
            mdblShPP = Value
        End Set
    End Property

	Public Property EePenContsPaidUnderNPA() As Double
		'used when retrieving value of a property, on the left side of an assignment.
		Get 
			EePenContsPaidUnderNPA = mdblEePenContsPaidUnderNPA
		End Get
		'used when assigning a value to the property, on the right side of an assignment.
		Set(ByVal Value As Double)
			mdblEePenContsPaidUnderNPA = Value
		End Set
	End Property

	Public Property EePenContsNotPaidUnderNPA() As Double
		'used when retrieving value of a property, on the left side of an assignment.
		Get 
			EePenContsNotPaidUnderNPA = mdblEePenContsNotPaidUnderNPA
		End Get
		'used when assigning a value to the property, on the right side of an assignment.
		Set(ByVal Value As Double)
			mdblEePenContsNotPaidUnderNPA = Value
		End Set
	End Property

End Class
