' Holds one division's values as plain read/write fields, where each setter stores its value with
' no checks and each getter returns it unchanged.
Option Strict Off
Option Explicit On

Public Class clsDivision

	Private Const mstr_MODULE_NAME As String = "clsDivision"
	
	''' <summary>
	''' Until assigned, the numeric fields read 0, the Boolean False, and the strings and stream
	''' Nothing rather than an empty value.
	''' </summary>
	Private mlngPKDivision As Long 'local copy
	Private mlngFKCompany As Long 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrDivisionName As String 'local copy
	Private mstrShortCode As String 'local copy
	Private mstrDivisionGLCode As String 'local copy
    Private mstrLogoLocation As String
    ''' <summary>
    ''' Holds the same Stream object the caller passes in, so changes made through another reference
    ''' to that stream show here too.
    ''' </summary>
    Private mimgLogo As ADODB.Stream
    ''' <summary>
    ''' Backs the WPKPortalDivision property, whose name differs from this field's.
    ''' </summary>
    Private mlngWPKDivision As Long
    Private mlngenmPortalStatus As Long

    Public Property PKDivision() As Long
        Get
            PKDivision = mlngPKDivision
        End Get
        Set(ByVal value As Long)
            mlngPKDivision = value
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal value As Long)
            mlngFKCompany = value
        End Set
    End Property

    Public Property Modifiable() As Boolean
        Get
            Modifiable = mblnModifiable
        End Get
        Set(ByVal value As Boolean)
            mblnModifiable = value
        End Set
    End Property

    Public Property DivisionName() As String
        Get
            DivisionName = mstrDivisionName
        End Get
        Set(ByVal value As String)
            mstrDivisionName = value
        End Set
    End Property

    Public Property ShortCode() As String
        Get
            ShortCode = mstrShortCode
        End Get
        Set(ByVal value As String)
            mstrShortCode = value
        End Set
    End Property

    Public Property DivisionGLCode() As String
        Get
            DivisionGLCode = mstrDivisionGLCode
        End Get
        Set(ByVal value As String)
            mstrDivisionGLCode = value
        End Set
    End Property

    Public Property LogoLocation() As String
        Get
            LogoLocation = mstrLogoLocation
        End Get
        Set(ByVal value As String)
            mstrLogoLocation = value
        End Set
    End Property

    Public Property Logo() As ADODB.Stream
        Get
            Logo = mimgLogo
        End Get
        Set(ByVal value As ADODB.Stream)
            mimgLogo = value
        End Set
    End Property

    Public Property WPKPortalDivision() As Long
        Get
            WPKPortalDivision = mlngWPKDivision
        End Get
        Set(ByVal value As Long)
            mlngWPKDivision = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a Long rather than an enumeration type, so any number is accepted and no range is
    ''' checked on assignment.
    ''' </summary>
    Public Property enmPortalStatus() As Long
        Get
            enmPortalStatus = mlngenmPortalStatus
        End Get
        Set(ByVal value As Long)
            mlngenmPortalStatus = value
        End Set
    End Property
End Class
