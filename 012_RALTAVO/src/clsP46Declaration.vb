' Holds one record of P46 declaration data as plain read-write properties, each backed by one
' private field. No property validates or transforms its value, and no property touches another,
' so the object is only as consistent as the code that fills it. clsP46Declarations.Add creates
' instances with every field at its type default. Until they are set, the Integer fields read 0,
' the Boolean fields False and the String fields Nothing.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsP46Declaration_NET.clsP46Declaration")> Public Class clsP46Declaration

    Private Const mstr_MODULE_NAME As String = "clsP46Declaration"

    ''' <summary>
    ''' mlngPKP46Declaration and mlngFKEmployee are 32-bit Integer, unlike the Long identifiers of
    ''' clsPartnerDetails. They accept any value, including 0 or negatives.
    ''' </summary>
    Private mlngPKP46Declaration As Integer
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' The four Declaration flags are independent booleans. Setting one does not clear the others,
    ''' so any combination, including all or none, can be held.
    ''' </summary>
    Private mblnDeclaration1 As Boolean
    Private mblnDeclaration2 As Boolean
    Private mblnDeclaration3 As Boolean
    Private mlngP46Class As Integer
    ''' <summary>
    ''' The correlation ID, status and error strings are free text with no format or length check.
    ''' They stay Nothing rather than empty until assigned, so comparisons against them must allow
    ''' for Nothing.
    ''' </summary>
    Private mstrP46CorrelationID As String
    Private mstrP46Status As String
    Private mblnPrinted As Boolean
    Private mstrP46Error As String
    Private mblnSLoan As Boolean
    Private mblnDeclaration4 As Boolean

    Public Property PKP46Declaration() As Integer
        Get
            PKP46Declaration = mlngPKP46Declaration
        End Get
        Set(ByVal Value As Integer)
            mlngPKP46Declaration = Value
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property

    Public Property Declaration1() As Boolean
        Get
            Declaration1 = mblnDeclaration1
        End Get
        Set(ByVal Value As Boolean)
            mblnDeclaration1 = Value
        End Set
    End Property

    Public Property Declaration2() As Boolean
        Get
            Declaration2 = mblnDeclaration2
        End Get
        Set(ByVal Value As Boolean)
            mblnDeclaration2 = Value
        End Set
    End Property

    Public Property Declaration3() As Boolean
        Get
            Declaration3 = mblnDeclaration3
        End Get
        Set(ByVal Value As Boolean)
            mblnDeclaration3 = Value
        End Set
    End Property

    Public Property P46Class() As Integer
        Get
            P46Class = mlngP46Class
        End Get
        Set(ByVal Value As Integer)
            mlngP46Class = Value
        End Set
    End Property

    Public Property P46CorrelationID() As String
        Get
            P46CorrelationID = mstrP46CorrelationID
        End Get
        Set(ByVal Value As String)
            mstrP46CorrelationID = Value
        End Set
    End Property

    Public Property P46Status() As String
        Get
            P46Status = mstrP46Status
        End Get
        Set(ByVal Value As String)
            mstrP46Status = Value
        End Set
    End Property

    Public Property Printed() As Boolean
        Get
            Printed = mblnPrinted
        End Get
        Set(ByVal Value As Boolean)
            mblnPrinted = Value
        End Set
    End Property

    Public Property P46Error() As String
        Get
            P46Error = mstrP46Error
        End Get
        Set(ByVal Value As String)
            mstrP46Error = Value
        End Set
    End Property

    Public Property SLoan() As Boolean
        Get
            SLoan = mblnSLoan
        End Get
        Set(ByVal Value As Boolean)
            mblnSLoan = Value
        End Set
    End Property

    Public Property Declaration4() As Boolean
        Get
            Declaration4 = mblnDeclaration4
        End Get
        Set(ByVal Value As Boolean)
            mblnDeclaration4 = Value
        End Set
    End Property

End Class
