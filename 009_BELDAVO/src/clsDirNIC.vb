' Holds one record as a COM-visible object: a code, a pay amount, earnings split into bands
' between named thresholds, and employee and employer contributions and rebates. Each public
' property reads or writes its own private field directly. Nothing is validated, rounded or
' derived from the other values, so the caller fills in every figure and reads back exactly what
' it stored. A second set of BF-prefixed fields mirrors the band and contribution fields, but no
' member in this class reads or writes them.
Option Strict Off
Option Explicit On
''' <summary>
''' The ComClass attribute takes the three GUID constants declared below as the COM class, interface
''' and events identifiers. Changing any of them changes the identity that registered COM clients
''' bind to.
''' </summary>
<ComClass(clsDirNIC.ClassId, clsDirNIC.InterfaceId, clsDirNIC.EventsId)> Public Class clsDirNIC
    '**Code start**

    Private mstrNICode As String
    Private mdblNIablePay As Double
    ''' <summary>
    ''' In VB.NET a single "As Double" at the end of a declaration list types every name in that
    ''' list, so all four band fields are Double and start at 0.
    ''' </summary>
    Private mdblUP2LELEarn, mdblLELToSecTEarn, mdblSecTToPriTEarn, mdblPriTToUAPEarn As Double
    Private mdblUAP2UEL, mdblAboveUELEarn As Double
    Private mdblNIEE As Double
    Private mdblNIER As Double
    Private mdblNIEeRebate As Double
    Private mdblNIErRebate As Double
    ''' <summary>
    ''' These band fields pair the thresholds in a different order from the ones above. A caller
    ''' uses whichever set matches its ordering of the two thresholds; nothing here keeps the two
    ''' sets consistent.
    ''' </summary>
    Private mdblLELToPriTEarn, mdblPriTToSecTEarn As Double
    Private mdblSecTToUAPEarn As Double

    '*Backfunctions
    Private mdblBFUP2LELEarn, mdblBFLELToSecTEarn, mdblBFSecTToPriTEarn, mdblBFPriTToUAPEarn As Double
    ''' <summary>
    ''' Like the other BF fields, these have no property, so they stay 0 for the life of the object.
    ''' </summary>
    Private mdblBFUAP2UEL, mdblBFAboveUELEarn As Double
    Private mdblBFNIEE As Double
    Private mdblBFNIER As Double
    Private mdblBFNIEeRebate As Double
    Private mdblBFNIErRebate As Double
    Private mdblBFLELToPriTEarn, mdblBFPriTToSecTEarn As Double
    Private mdblBFSecTToUAPEarn As Double

    Public Const ClassId As String = "f3368b89-4bbf-402f-b7fe-50f4fb0db90b"
    Public Const InterfaceId As String = "a8950a24-2198-48d0-9a8e-ef793815699f"
    Public Const EventsId As String = "c70afdba-ab01-40db-bc8b-ef2f01a1b110"

    ''' <summary>
    ''' Returns Nothing until a value has been assigned.
    ''' </summary>
    Public Property NICode() As String
        Get
            NICode = mstrNICode
        End Get
        Set(ByVal Value As String)
            mstrNICode = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given, so negative or unrounded amounts pass through unchanged.
    ''' </summary>
    Public Property NIablePay() As Double
        Get
            NIablePay = mdblNIablePay
        End Get
        Set(ByVal Value As Double)
            mdblNIablePay = Value
        End Set
    End Property

    Public Property UP2LELEarn() As Double
        Get
            UP2LELEarn = mdblUP2LELEarn
        End Get
        Set(ByVal Value As Double)
            mdblUP2LELEarn = Value
        End Set
    End Property

    Public Property LELToSecTEarn() As Double
        Get
            LELToSecTEarn = mdblLELToSecTEarn
        End Get
        Set(ByVal Value As Double)
            mdblLELToSecTEarn = Value
        End Set
    End Property

    Public Property SecTToPriTEarn() As Double
        Get
            SecTToPriTEarn = mdblSecTToPriTEarn
        End Get
        Set(ByVal Value As Double)
            mdblSecTToPriTEarn = Value
        End Set
    End Property

    Public Property PriTToUAPEarn() As Double
        Get
            PriTToUAPEarn = mdblPriTToUAPEarn
        End Get
        Set(ByVal Value As Double)
            mdblPriTToUAPEarn = Value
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

    Public Property AboveUELEarn() As Double
        Get
            AboveUELEarn = mdblAboveUELEarn
        End Get
        Set(ByVal Value As Double)
            mdblAboveUELEarn = Value
        End Set
    End Property

    ''' <summary>
    ''' This is not computed from the band earnings. It only echoes what the caller last set.
    ''' </summary>
    Public Property NIEE() As Double
        Get
            NIEE = mdblNIEE
        End Get
        Set(ByVal Value As Double)
            mdblNIEE = Value
        End Set
    End Property

    Public Property NIER() As Double
        Get
            NIER = mdblNIER
        End Get
        Set(ByVal Value As Double)
            mdblNIER = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebates are kept apart from the contributions and are never netted against them here.
    ''' </summary>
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

    Public Property LELToPriTEarn() As Double
        Get
            LELToPriTEarn = mdblLELToPriTEarn
        End Get
        Set(ByVal Value As Double)
            mdblLELToPriTEarn = Value
        End Set
    End Property

    Public Property PriTToSecTEarn() As Double
        Get
            PriTToSecTEarn = mdblPriTToSecTEarn
        End Get
        Set(ByVal Value As Double)
            mdblPriTToSecTEarn = Value
        End Set
    End Property

    Public Property SecTToUAPEarn() As Double
        Get
            SecTToUAPEarn = mdblSecTToUAPEarn
        End Get
        Set(ByVal Value As Double)
            mdblSecTToUAPEarn = Value
        End Set
    End Property
    '**Code end**
End Class
