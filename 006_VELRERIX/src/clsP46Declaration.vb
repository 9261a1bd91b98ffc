' Carries one P46 declaration record for an employee as plain get/set properties that store and
' return values unchanged, with no checks or links between fields; clsP46Declarations creates and
' holds instances of it.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
<ProgId("clsP46Declaration_NET.clsP46Declaration")> Public Class clsP46Declaration

    Private Const mstr_MODULE_NAME As String = "clsP46Declaration"

    ''' <summary>
    ''' PKP46Declaration and FKEmployee start at 0 until assigned, so a 0 cannot be told apart from
    ''' a value that was never set.
    ''' </summary>
    Private mlngPKP46Declaration As Integer
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' The four Declaration flags are independent Booleans that start False; nothing here requires
    ''' any of them or makes them exclusive.
    ''' </summary>
    Private mblnDeclaration1 As Boolean
    Private mblnDeclaration2 As Boolean
    Private mblnDeclaration3 As Boolean
    ''' <summary>
    ''' P46Class is a plain Integer with no range check; any value, including the 0 from
    ''' construction, is kept as given.
    ''' </summary>
    Private mlngP46Class As Integer
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so callers reading them before
    ''' assignment get Nothing; Len treats both as length 0.
    ''' </summary>
    Private mstrP46CorrelationID As String
    Private mstrP46Status As String
    ''' <summary>
    ''' Printed is only stored here; nothing in this class sets it on its own.
    ''' </summary>
    Private mblnPrinted As Boolean
    Private mstrP46Error As String
    Private mblnSLoan As Boolean
    Private mblnDeclaration4 As Boolean

    Public Property PKP46Declaration() As Integer
        Get
            PKP46Declaration = mlngPKP46Declaration
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngPKP46Declaration = vlngNewValue
        End Set
    End Property

    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngFKEmployee = vlngNewValue
        End Set
    End Property

    Public Property Declaration1() As Boolean
        Get
            Declaration1 = mblnDeclaration1
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnDeclaration1 = vblnNewValue
        End Set
    End Property

    Public Property Declaration2() As Boolean
        Get
            Declaration2 = mblnDeclaration2
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnDeclaration2 = vblnNewValue
        End Set
    End Property

    Public Property Declaration3() As Boolean
        Get
            Declaration3 = mblnDeclaration3
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnDeclaration3 = vblnNewValue
        End Set
    End Property

    Public Property P46Class() As Integer
        Get
            P46Class = mlngP46Class
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngP46Class = vlngNewValue
        End Set
    End Property

    ''' <summary>
    ''' The correlation ID is held as text exactly as assigned, without trimming or format checks.
    ''' </summary>
    Public Property P46CorrelationID() As String
        Get
            P46CorrelationID = mstrP46CorrelationID
        End Get
        Set(ByVal vstrNewValue As String)
            mstrP46CorrelationID = vstrNewValue
        End Set
    End Property

    Public Property P46Status() As String
        Get
            P46Status = mstrP46Status
        End Get
        Set(ByVal vstrNewValue As String)
            mstrP46Status = vstrNewValue
        End Set
    End Property

    Public Property Printed() As Boolean
        Get
            Printed = mblnPrinted
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnPrinted = vblnNewValue
        End Set
    End Property

    Public Property P46Error() As String
        Get
            P46Error = mstrP46Error
        End Get
        Set(ByVal vstrNewValue As String)
            mstrP46Error = vstrNewValue
        End Set
    End Property

    Public Property SLoan() As Boolean
        Get
            SLoan = mblnSLoan
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnSLoan = vblnNewValue
        End Set
    End Property

    Public Property Declaration4() As Boolean
        Get
            Declaration4 = mblnDeclaration4
        End Get
        Set(ByVal vblnNewValue As Boolean)
            mblnDeclaration4 = vblnNewValue
        End Set
    End Property
End Class
