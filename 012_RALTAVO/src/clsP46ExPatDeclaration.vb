' Carries one P46 expat declaration as a set of read-write properties, each a straight
' pass-through to its private field with no checks or side effects. clsP46ExPatDeclarations.Add
' creates instances with every field at its type default. A caller that skips a property therefore
' gets 0, False, Nothing or the default Date rather than an error.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsP46ExPatDeclaration_NET.clsP46ExPatDeclaration")> Public Class clsP46ExPatDeclaration

    Private Const mstr_MODULE_NAME As String = "clsP46ExPatDeclaration"

    ''' <summary>
    ''' Both Integer identifiers are stored exactly as assigned. Nothing here ties them to each
    ''' other or to the same-named fields of clsP46Declaration.
    ''' </summary>
    Private mlngPKP46ExPatDeclaration As Integer
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' The three Boolean flags are independent and default to False, so an unset flag cannot be
    ''' told apart from one explicitly set to False.
    ''' </summary>
    Private mblnEUCommonWealthCitizen As Boolean
    Private mstrStatement As String
    Private mblnSLoan As Boolean
    Private mblnEPM6Scheme As Boolean
    ''' <summary>
    ''' StartDate reads as Date's default value until it is set. The class has no separate flag to
    ''' tell that value apart from an assigned one.
    ''' </summary>
    Private mdtmStartDate As Date
    Private mstrP46ExPatStatus As String
    Private mstrP46ExPatError As String
    Private mstrP46ExPatCorrelationID As String

    Public Property PKP46ExPatDeclaration() As Integer
        Get
            PKP46ExPatDeclaration = mlngPKP46ExPatDeclaration
        End Get
        Set(ByVal Value As Integer)
            mlngPKP46ExPatDeclaration = Value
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

    Public Property EUCommonWealthCitizen() As Boolean
        Get
            EUCommonWealthCitizen = mblnEUCommonWealthCitizen
        End Get
        Set(ByVal Value As Boolean)
            mblnEUCommonWealthCitizen = Value
        End Set
    End Property

    Public Property Statement() As String
        Get
            Statement = mstrStatement
        End Get
        Set(ByVal Value As String)
            mstrStatement = Value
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

    Public Property EPM6Scheme() As Boolean
        Get
            EPM6Scheme = mblnEPM6Scheme
        End Get
        Set(ByVal Value As Boolean)
            mblnEPM6Scheme = Value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            StartDate = mdtmStartDate
        End Get
        Set(ByVal Value As Date)
            mdtmStartDate = Value
        End Set
    End Property

    Public Property P46ExPatStatus() As String
        Get
            P46ExPatStatus = mstrP46ExPatStatus
        End Get
        Set(ByVal Value As String)
            mstrP46ExPatStatus = Value
        End Set
    End Property

    Public Property P46ExPatError() As String
        Get
            P46ExPatError = mstrP46ExPatError
        End Get
        Set(ByVal Value As String)
            mstrP46ExPatError = Value
        End Set
    End Property

    Public Property P46ExPatCorrelationID() As String
        Get
            P46ExPatCorrelationID = mstrP46ExPatCorrelationID
        End Get
        Set(ByVal Value As String)
            mstrP46ExPatCorrelationID = Value
        End Set
    End Property

End Class
