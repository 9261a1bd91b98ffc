' Holds the data for one division as private fields, each behind a read/write property that stores
' and returns the value exactly as given. No property checks or converts its value, and nothing
' here loads or saves the data, so filling and persisting the object are left to its callers.
Imports ADODB
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

<ProgId("clsTempHolMaint_NET.clsDivision")> _
Public Class clsDivision
    '*-----------------------------------------------------------------------------------------
    '*  MODULE:        clsDivision
    '*-----------------------------------------------------------------------------------------

    'This class encapsulates all the variables required for maintaining a Division

    Private Const mstr_MODULE_NAME As String = "clsDivision"

    ''' <summary>
    ''' Both Long fields start at 0 until they are set, so 0 is what a caller reads from a division
    ''' that has not been filled in.
    ''' </summary>
    Private mlngPKDivision As Long
    Private mlngFKCompany As Long
    ''' <summary>
    ''' Defaults to False until it is assigned.
    ''' </summary>
    Private mblnModifiable As Boolean
    ''' <summary>
    ''' The string fields start as Nothing rather than an empty string until they are assigned.
    ''' </summary>
    Private mstrDivisionName As String
    Private mstrShortCode As String
    Private mstrDivisionGLCode As String
    Private mstrLogoLocation As String
    ''' <summary>
    ''' The setter keeps the reference it is given rather than a copy, so changes made later to the
    ''' same stream object are seen through Logo as well.
    ''' </summary>
    Private mimgLogo As ADODB.Stream

    Public Property PKDivision() As Long
        Get
            PKDivision = mlngPKDivision
        End Get
        Set(ByVal Value As Long)
            mlngPKDivision = Value
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngFKCompany = Value
        End Set
    End Property

    Public Property Modifiable() As Boolean
        Get
            Modifiable = mblnModifiable
        End Get
        Set(ByVal Value As Boolean)
            mblnModifiable = Value
        End Set
    End Property

    Public Property DivisionName() As String
        Get
            DivisionName = mstrDivisionName
        End Get
        Set(ByVal Value As String)
            mstrDivisionName = Value
        End Set
    End Property

    Public Property ShortCode() As String
        Get
            ShortCode = mstrShortCode
        End Get
        Set(ByVal Value As String)
            mstrShortCode = Value
        End Set
    End Property

    Public Property DivisionGLCode() As String
        Get
            DivisionGLCode = mstrDivisionGLCode
        End Get
        Set(ByVal Value As String)
            mstrDivisionGLCode = Value
        End Set
    End Property

    Public Property LogoLocation() As String
        Get
            LogoLocation = mstrLogoLocation
        End Get
        Set(ByVal Value As String)
            mstrLogoLocation = Value
        End Set
    End Property

    Public Property Logo() As ADODB.Stream
        Get
            Logo = mimgLogo
        End Get
        Set(ByVal Value As ADODB.Stream)
            mimgLogo = Value
        End Set
    End Property
End Class
