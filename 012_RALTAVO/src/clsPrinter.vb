Imports System.Runtime.InteropServices

''' <summary>
''' The COM registration name used to create this class by name.
''' </summary>
<ProgId("clsPrinter_NET.clsPrinter")> _
Public Class clsPrinter

' Class to hold the properties of a standard object, plus get and set methods

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPrinter"

    ' Member Properties
    Private mlngPKPrinter As Integer
    ''' <summary>
    ''' Name and port are stored as given, and stay Nothing until set.
    ''' </summary>
    Private mstrDeviceName As String
    Private mstrPort As String
    ''' <summary>
    ''' Nothing here stops more than one printer in a collection from being flagged as the default.
    ''' </summary>
    Private mblnDefaultPrinter As Boolean

    ' Properties - Get & Set
    ' Pk printer
    Public Property PKPrinter() As Integer
        Get
            PKPrinter = mlngPKPrinter
        End Get
        Set(ByVal Value As Integer)
            mlngPKPrinter = Value
        End Set
    End Property

    ' Device Name
    Public Property DeviceName() As String
        Get
            DeviceName = mstrDeviceName
        End Get
        Set(ByVal Value As String)
            mstrDeviceName = Value
        End Set
    End Property

    ' Port
    Public Property Port() As String
        Get
            Port = mstrPort
        End Get
        Set(ByVal Value As String)
            mstrPort = Value
        End Set
    End Property

    ' Default Printer
    Public Property DefaultPrinter() As Boolean
        Get
            DefaultPrinter = mblnDefaultPrinter
        End Get
        Set(ByVal Value As Boolean)
            mblnDefaultPrinter = Value
        End Set
    End Property

End Class
