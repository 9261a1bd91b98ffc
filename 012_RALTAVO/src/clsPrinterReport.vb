Imports System.Runtime.InteropServices

''' <summary>
''' The COM registration name used to create this class by name.
''' </summary>
<ProgId("clsPrinterReport_NET.clsPrinterReport")> _
Public Class clsPrinterReport

' Class to hold the properties of a standard object, plus get and set methods

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPrinterReport"

    ' Member Properties
    Private mlngPKPrinterReport As Integer
    ''' <summary>
    ''' Pairs one printer with one report. Nothing here checks that either key exists or that the
    ''' pair is unique.
    ''' </summary>
    Private mlngFKPrinter As Integer
    Private mlngFKReport As Integer
    ''' <summary>
    ''' The offsets are Double with no range check. Negative values are accepted, and an unset
    ''' offset reads as zero.
    ''' </summary>
    Private mdblMarginOffsetTop As Double
    Private mdblMarginOffsetLeft As Double

    ' Properties - Get & Set
    ' pk printer report
    Public Property PKPrinterReport() As Integer
        Get
            PKPrinterReport = mlngPKPrinterReport
        End Get
        Set(ByVal Value As Integer)
            mlngPKPrinterReport = Value
        End Set
    End Property

    ' fk printer
    Public Property FKPrinter() As Integer
        Get
            FKPrinter = mlngFKPrinter
        End Get
        Set(ByVal Value As Integer)
            mlngFKPrinter = Value
        End Set
    End Property

    ' fk report
    Public Property FKReport() As Integer
        Get
            FKReport = mlngFKReport
        End Get
        Set(ByVal Value As Integer)
            mlngFKReport = Value
        End Set
    End Property

    ' margin offset top
    Public Property MarginOffsetTop() As Double
        Get
            MarginOffsetTop = mdblMarginOffsetTop
        End Get
        Set(ByVal Value As Double)
            mdblMarginOffsetTop = Value
        End Set
    End Property

    ' margin offset left
    Public Property MarginOffsetLeft() As Double
        Get
            MarginOffsetLeft = mdblMarginOffsetLeft
        End Get
        Set(ByVal Value As Double)
            mdblMarginOffsetLeft = Value
        End Set
    End Property

End Class
