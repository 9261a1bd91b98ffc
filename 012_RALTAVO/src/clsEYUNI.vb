' Holds one row of figures under the Long keys PKEYUNI, FKEYU and FKLUNICode. The row has four
' band amounts from UptoLEL to UAPtoUEL, EmployeeNI, EmployerNI, an SCON string and
' GrossEarningsForNICs. Properties only store and return values, with no checks and no derived
' totals. clsEYUNIs.Add creates instances for callers to fill.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEYUNI")> Public Class clsEYUNI
	
	'local variable(s) to hold property value(s)
	Private Const mstr_MODULE_NAME As String = "clsEYUNI"
	Private mlngPKEYUNI As Long 'local copy
	Public Property PKEYUNI() As Long
        Get
            PKEYUNI = mlngPKEYUNI
        End Get
        Set(ByVal Value As Long)
            mlngPKEYUNI = Value
        End Set
	End Property
	''' <summary>
	''' FKEYU is a Long like clsEYU.PKEYU, so the two compare and assign without conversion.
	''' </summary>
	Private mlngFKEYU As Long 'local copy
	Public Property FKEYU() As Long
        Get
            FKEYU = mlngFKEYU
        End Get
        Set(ByVal Value As Long)
            mlngFKEYU = Value
        End Set
	End Property
	Private mlngFKLUNICode As Long 'local copy
	Public Property FKLUNICode() As Long
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        Set(ByVal Value As Long)
            mlngFKLUNICode = Value
        End Set
	End Property
	''' <summary>
	''' The four band fields are independent: nothing here checks that they are non-negative or that
	''' they add up to GrossEarningsForNICs.
	''' </summary>
	Private mdblUptoLEL As Double 'local copy
	Public Property UptoLEL() As Double
        Get
            UptoLEL = mdblUptoLEL
        End Get
        Set(ByVal Value As Double)
            mdblUptoLEL = Value
        End Set
	End Property
	Private mdblLELtoPT As Double 'local copy
	Public Property LELtoPT() As Double
        Get
            LELtoPT = mdblLELtoPT
        End Get
        Set(ByVal Value As Double)
            mdblLELtoPT = Value
        End Set
	End Property
	Private mdblPTtoUAP As Double 'local copy
	Public Property PTtoUAP() As Double
        Get
            PTtoUAP = mdblPTtoUAP
        End Get
        Set(ByVal Value As Double)
            mdblPTtoUAP = Value
        End Set
	End Property
	Private mdblUAPtoUEL As Double 'local copy
	Public Property UAPtoUEL() As Double
        Get
            UAPtoUEL = mdblUAPtoUEL
        End Get
        Set(ByVal Value As Double)
            mdblUAPtoUEL = Value
        End Set
	End Property
	''' <summary>
	''' EmployeeNI and EmployerNI are separate Doubles; an unset one reads as 0, and neither is
	''' derived from the band amounts.
	''' </summary>
	Private mdblEmployeeNI As Double 'local copy
	Public Property EmployeeNI() As Double
        Get
            EmployeeNI = mdblEmployeeNI
        End Get
        Set(ByVal Value As Double)
            mdblEmployeeNI = Value
        End Set
	End Property
	Private mdblEmployerNI As Double 'local copy
	Public Property EmployerNI() As Double
        Get
            EmployerNI = mdblEmployerNI
        End Get
        Set(ByVal Value As Double)
            mdblEmployerNI = Value
        End Set
	End Property
	''' <summary>
	''' SCON stays Nothing until a caller sets it; Len reports 0 for it, but calling an instance
	''' method on it throws.
	''' </summary>
	Private mstrSCON As String 'local copy
	Public Property SCON() As String
        Get
            SCON = mstrSCON
        End Get
        Set(ByVal Value As String)
            mstrSCON = Value
        End Set
	End Property
	Private mdblGrossEarningsForNICs As Double 'local copy
	Public Property GrossEarningsForNICs() As Double
        Get
            GrossEarningsForNICs = mdblGrossEarningsForNICs
        End Get
        Set(ByVal Value As Double)
            mdblGrossEarningsForNICs = Value
        End Set
	End Property
End Class
