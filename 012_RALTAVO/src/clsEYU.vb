' Holds one set of figures tied to an employee and a tax year through the Long references
' FKEmployee, FKLUTaxYear and FKRTILog. It also holds a TaxCode string and Double amounts running
' from TaxableGross and TaxPaid through the Triv values to the two EePenConts properties. Every
' property is a plain pass-through to its own private field, so nothing here validates, rounds or
' totals the amounts. clsEYUs.Add creates these objects, and clsEYUNI carries a Long FKEYU of the
' same type as PKEYU.
Option Strict Off
Option Explicit On

Public Class clsEYU
	
	'local variable(s) to hold property value(s)
	Private Const mstr_MODULE_NAME As String = "clsEYU"
	''' <summary>
	''' Long is 64-bit in .NET, so these keys hold values that clsEOYValidation's Integer fields
	''' cannot; moving one there overflows above 2147483647.
	''' </summary>
	Private mlngPKEYU As Long 'local copy
	Public Property PKEYU() As Long
        Get
            PKEYU = mlngPKEYU
        End Get
        Set(ByVal Value As Long)
            mlngPKEYU = Value
        End Set
	End Property
	Private mlngFKEmployee As Long 'local copy
	Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
	End Property
	Private mlngFKLUTaxYear As Long 'local copy
	Public Property FKLUTaxYear() As Long
        Get
            FKLUTaxYear = mlngFKLUTaxYear
        End Get
        Set(ByVal Value As Long)
            mlngFKLUTaxYear = Value
        End Set
	End Property
	Private mlngFKRTILog As Long 'local copy
	Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal Value As Long)
            mlngFKRTILog = Value
        End Set
	End Property
	''' <summary>
	''' Amounts are Double, which is binary floating point: 0.1 + 0.2 gives 0.30000000000000004, so
	''' sums of these fields can differ from exact decimal totals in the last digits.
	''' </summary>
	Private mdblTaxableGross As Double 'local copy
	Public Property TaxableGross() As Double
        Get
            TaxableGross = mdblTaxableGross
        End Get
        Set(ByVal Value As Double)
            mdblTaxableGross = Value
        End Set
	End Property
	''' <summary>
	''' An amount never set reads as 0, the same as one explicitly set to 0, so callers cannot tell
	''' the two apart from this class.
	''' </summary>
	Private mdblTaxPaid As Double 'local copy
	Public Property TaxPaid() As Double
        Get
            TaxPaid = mdblTaxPaid
        End Get
        Set(ByVal Value As Double)
            mdblTaxPaid = Value
        End Set
	End Property
	Private mdblStudentLoan As Double 'local copy
	Public Property StudentLoan() As Double
        Get
            StudentLoan = mdblStudentLoan
        End Get
        Set(ByVal Value As Double)
            mdblStudentLoan = Value
        End Set
	End Property
	Private mdblSSP As Double 'local copy
	Public Property SSP() As Double
        Get
            SSP = mdblSSP
        End Get
        Set(ByVal Value As Double)
            mdblSSP = Value
        End Set
	End Property
	Private mdblSMP As Double 'local copy
	Public Property SMP() As Double
        Get
            SMP = mdblSMP
        End Get
        Set(ByVal Value As Double)
            mdblSMP = Value
        End Set
	End Property
	Private mdblSAP As Double 'local copy
	Public Property SAP() As Double
        Get
            SAP = mdblSAP
        End Get
        Set(ByVal Value As Double)
            mdblSAP = Value
        End Set
	End Property
	Private mdblOSPP As Double 'local copy
	Public Property OSPP() As Double
        Get
            OSPP = mdblOSPP
        End Get
        Set(ByVal Value As Double)
            mdblOSPP = Value
        End Set
	End Property
	Private mdblASPP As Double 'local copy
	Public Property ASPP() As Double
        Get
            ASPP = mdblASPP
        End Get
        Set(ByVal Value As Double)
            mdblASPP = Value
        End Set
	End Property
	''' <summary>
	''' TaxCode is Nothing until set; Len and &amp; treat that as empty, but calling an instance
	''' method such as .Length on it throws.
	''' </summary>
	Private mstrTaxCode As String 'local copy
	Public Property TaxCode() As String
        Get
            TaxCode = mstrTaxCode
        End Get
        Set(ByVal Value As String)
            mstrTaxCode = Value
        End Set
	End Property
	''' <summary>
	''' Triv1, Triv2 and Triv3 are stored independently; nothing here sums them or ties them to
	''' TaxableGross.
	''' </summary>
	Private mdblTriv1 As Double 'local copy
	Public Property Triv1() As Double
        Get
            Triv1 = mdblTriv1
        End Get
        Set(ByVal Value As Double)
            mdblTriv1 = Value
        End Set
	End Property
	Private mdblTriv2 As Double 'local copy
	Public Property Triv2() As Double
        Get
            Triv2 = mdblTriv2
        End Get
        Set(ByVal Value As Double)
            mdblTriv2 = Value
        End Set
	End Property
	Private mdblTriv3 As Double 'local copy
	Public Property Triv3() As Double
        Get
            Triv3 = mdblTriv3
        End Get
        Set(ByVal Value As Double)
            mdblTriv3 = Value
        End Set
	End Property
	Private mdblSPP As Double 'local copy
	Public Property SPP() As Double
        Get
            SPP = mdblSPP
        End Get
        Set(ByVal Value As Double)
            mdblSPP = Value
        End Set
	End Property
	Private mdblShPP As Double 'local copy
	Public Property ShPP() As Double
        Get
            ShPP = mdblShPP
        End Get
        Set(ByVal Value As Double)
            mdblShPP = Value
        End Set
	End Property
	''' <summary>
	''' The two EePenConts amounts are kept apart and never combined or checked against each other
	''' in this class.
	''' </summary>
	Private mdblEePenContsPaidUnderNPA As Double 'local copy
	Public Property EePenContsPaidUnderNPA() As Double
        Get
            EePenContsPaidUnderNPA = mdblEePenContsPaidUnderNPA
        End Get
        Set(ByVal Value As Double)
            mdblEePenContsPaidUnderNPA = Value
        End Set
	End Property
	Private mdblEePenContsNotPaidUnderNPA As Double 'local copy
	Public Property EePenContsNotPaidUnderNPA() As Double
        Get
            EePenContsNotPaidUnderNPA = mdblEePenContsNotPaidUnderNPA
        End Get
        Set(ByVal Value As Double)
            mdblEePenContsNotPaidUnderNPA = Value
        End Set
	End Property
End Class
