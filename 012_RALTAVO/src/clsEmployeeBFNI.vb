' Holds one record of figures for an employee as a flat set of Long keys and Double amounts. Each
' value is exposed through a read/write property that stores or returns its backing field, with no
' checks and no computed values. A caller such as the clsEmployeeBFNIs collection creates the
' object in its Add, then fills the fields one by one. Nothing here links the amounts to each
' other, so totals, rebates and band figures agree only if the code that sets them keeps them so.
Option Strict Off
Option Explicit On

''' <summary>
''' Every field starts at zero, the .NET default, so a record that is added and never filled reports
''' 0 for each key and amount.
''' </summary>
Public Class clsEmployeeBFNI
    '---------------------------------------------------------------------------------------
    ' Module    : clsEmployeeBFNI
    ' Date      : 04/08/2010
    ' Purpose   : Create the clsEmployeeBFNI Object
    '---------------------------------------------------------------------------------------

    ' Error handler
    Private Const mstr_MODULE_NAME As String = "clsEmployeeBFNI"

    ''' <summary>
    ''' Keys are Long, a 64-bit type in VB.NET, while the pay frequency records in this document use
    ''' Integer; copying a key above 2,147,483,647 from here into one of them overflows at run time
    ''' under Option Strict Off.
    ''' </summary>
    Private mlngPKEmployeeBFNI As Long
    Private mlngFKEmployee As Long
    Private mlngFKLUNICode As Long
    ''' <summary>
    ''' Amounts are Double, so a band sum and a total set from separately rounded figures can differ
    ''' in the last binary digits and are best compared with a tolerance; for example 0.1 + 0.2
    ''' gives 0.30000000000000004, not 0.3.
    ''' </summary>
    Private mdblNIGross As Double
    Private mdblNIEe As Double
    Private mdblNIEr As Double
    ''' <summary>
    ''' NITotal is stored as given, not computed: setting NIEe to 10 and NIEr to 12 leaves NITotal
    ''' at whatever was last assigned, which is 0 on a new object.
    ''' </summary>
    Private mdblNITotal As Double
    Private mdblNIEeRebate As Double
    Private mdblNIErRebate As Double
    Private mdblNIEarnings As Double
    ''' <summary>
    ''' The earnings fields below are named as ranges between limits, but the class neither derives
    ''' nor checks them, so it accepts negative or overlapping figures as readily as positive ones.
    ''' </summary>
    Private mdblLELToETEarnings As Double
    Private mdblETToUELEarnings As Double
    Private mdblAboveUEL As Double
    Private mdblUpToLELEarnings As Double
    Private mdblLELToEeTEarnings As Double
    Private mdblEeTToErTEarnings As Double
    Private mdblErTToUELEarnings As Double
    ''' <summary>
    ''' NICodeOrder is a plain Long with no link to FKLUNICode inside this class; nothing here sorts
    ''' by it or keeps it unique.
    ''' </summary>
    Private mlngNICodeOrder As Long
    Private mdblET2UAP As Double
    Private mdblUAP2UEL As Double
    ''' <summary>
    ''' The LEL, SecT, PriT, UAP and UEL names below form a second set of bands beside the EeT and
    ''' ErT set above; both sets exist side by side, and which one is filled depends only on the
    ''' caller.
    ''' </summary>
    Private mdblLELToSecTEarnings As Double
    Private mdblSecTToPriTEarnings As Double
    Private mdblPriTToUAPEarnings As Double
    Private mdblLELToPriTEarnings As Double
    Private mdblPriTToSecTEarnings As Double
    Private mdblSecTToUAPEarnings As Double
    Private mdblSecTToUELEarnings As Double


    ''' <summary>
    ''' Each getter assigns to the property name, which is the VB way of returning a value, and each
    ''' setter copies Value straight into its field with no range check.
    ''' </summary>
    Public Property PKEmployeeBFNI() As Long
        Get
            PKEmployeeBFNI = mlngPKEmployeeBFNI
        End Get
        Set(ByVal Value As Long)
            mlngPKEmployeeBFNI = Value
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property FKLUNICode() As Long
        Get
            FKLUNICode = mlngFKLUNICode
        End Get
        Set(ByVal Value As Long)
            mlngFKLUNICode = Value
        End Set
    End Property

    Public Property NIGross() As Double
        Get
            NIGross = mdblNIGross
        End Get
        Set(ByVal Value As Double)
            mdblNIGross = Value
        End Set
    End Property

    Public Property NIEe() As Double
        Get
            NIEe = mdblNIEe
        End Get
        Set(ByVal Value As Double)
            mdblNIEe = Value
        End Set
    End Property

    Public Property NIEr() As Double
        Get
            NIEr = mdblNIEr
        End Get
        Set(ByVal Value As Double)
            mdblNIEr = Value
        End Set
    End Property

    Public Property NITotal() As Double
        Get
            NITotal = mdblNITotal
        End Get
        Set(ByVal Value As Double)
            mdblNITotal = Value
        End Set
    End Property

    Public Property NIEeRebate() As Double
        Get
            NIEeRebate = mdblNIEeRebate
        End Get
        Set(ByVal Value As Double)
            mdblNIEeRebate = Value
        End Set
    End Property

    Public Property NIErRebate() As Double
        Get
            NIErRebate = mdblNIErRebate
        End Get
        Set(ByVal Value As Double)
            mdblNIErRebate = Value
        End Set
    End Property

    Public Property NIEarnings() As Double
        Get
            NIEarnings = mdblNIEarnings
        End Get
        Set(ByVal Value As Double)
            mdblNIEarnings = Value
        End Set
    End Property

    Public Property LELToETEarnings() As Double
        Get
            LELToETEarnings = mdblLELToETEarnings
        End Get
        Set(ByVal Value As Double)
            mdblLELToETEarnings = Value
        End Set
    End Property

    Public Property ETToUELEarnings() As Double
        Get
            ETToUELEarnings = mdblETToUELEarnings
        End Get
        Set(ByVal Value As Double)
            mdblETToUELEarnings = Value
        End Set
    End Property

    Public Property AboveUEL() As Double
        Get
            AboveUEL = mdblAboveUEL
        End Get
        Set(ByVal Value As Double)
            mdblAboveUEL = Value
        End Set
    End Property

    Public Property UpToLELEarnings() As Double
        Get
            UpToLELEarnings = mdblUpToLELEarnings
        End Get
        Set(ByVal Value As Double)
            mdblUpToLELEarnings = Value
        End Set
    End Property

    Public Property LELToEeTEarnings() As Double
        Get
            LELToEeTEarnings = mdblLELToEeTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblLELToEeTEarnings = Value
        End Set
    End Property

    Public Property EeTToErTEarnings() As Double
        Get
            EeTToErTEarnings = mdblEeTToErTEarnings
        End Get
        Set(ByVal Value As Double)
            mdblEeTToErTEarnings = Value
        End Set
    End Property

    Public Property ErTToUELEarnings() As Double
        Get
            ErTToUELEarnings = mdblErTToUELEarnings
        End Get
        Set(ByVal Value As Double)
            mdblErTToUELEarnings = Value
        End Set
    End Property

    Public Property NICodeOrder() As Long
        Get
            NICodeOrder = mlngNICodeOrder
        End Get
        Set(ByVal Value As Long)
            mlngNICodeOrder = Value
        End Set
    End Property

    Public Property ET2UAP() As Double
        Get
            ET2UAP = mdblET2UAP
        End Get
        Set(ByVal Value As Double)
            mdblET2UAP = Value
        End Set
    End Property

    Public Property UAP2UEL() As Double
        Get
            UAP2UEL = mdblUAP2UEL
        End Get
        Set(ByVal Value As Double)
            mdblUAP2UEL = Value
        End Set
    End Property

    Public Property LELToSecTEarnings() As Double
        Get
            LELToSecTEarnings = mdblLELToSecTEarnings
        End Get
        Set(ByVal value As Double)
            mdblLELToSecTEarnings = value
        End Set
    End Property

    Public Property SecTToPriTEarnings() As Double
        Get
            SecTToPriTEarnings = mdblSecTToPriTEarnings
        End Get
        Set(ByVal value As Double)
            mdblSecTToPriTEarnings = value
        End Set
    End Property

    Public Property PriTToUAPEarnings() As Double
        Get
            PriTToUAPEarnings = mdblPriTToUAPEarnings
        End Get
        Set(ByVal value As Double)
            mdblPriTToUAPEarnings = value
        End Set
    End Property

    Public Property LELToPriTEarnings() As Double
        Get
            LELToPriTEarnings = mdblLELToPriTEarnings
        End Get
        Set(ByVal value As Double)
            mdblLELToPriTEarnings = value
        End Set
    End Property

    Public Property PriTToSecTEarnings() As Double
        Get
            PriTToSecTEarnings = mdblPriTToSecTEarnings
        End Get
        Set(ByVal value As Double)
            mdblPriTToSecTEarnings = value
        End Set
    End Property

    Public Property SecTToUAPEarnings() As Double
        Get
            SecTToUAPEarnings = mdblSecTToUAPEarnings
        End Get
        Set(ByVal value As Double)
            mdblSecTToUAPEarnings = value
        End Set
    End Property

    Public Property SecTToUELEarnings() As Double
        Get
            SecTToUELEarnings = mdblSecTToUELEarnings
        End Get
        Set(ByVal value As Double)
            mdblSecTToUELEarnings = value
        End Set
    End Property
End Class
