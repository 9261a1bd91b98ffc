' Holds one department's values (a key, a company reference, a modifiable flag and three strings)
' as plain read/write properties with no validation or formatting.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsDepartment_NET.clsDepartment")> Public Class clsDepartment
	Private Const mstr_MODULE_NAME As String = "clsDepartment"
	
	'local variable(s) to hold property values
    Private mlngPKDepartment As Integer

    Public Property PKDepartment() As Integer
        Get
            PKDepartment = mlngPKDepartment
        End Get
        Set(ByVal Value As Integer)
            mlngPKDepartment = Value
        End Set
    End Property
    Private mlngFKCompany As Integer
    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property

    ''' <summary>
    ''' Modifiable is only stored here. The other setters do not check it, so a False value does not
    ''' stop them being changed.
    ''' </summary>
    Private mblnModifiable As Boolean
    Public Property Modifiable() As Boolean
        Get
            Modifiable = mblnModifiable
        End Get
        Set(ByVal Value As Boolean)
            mblnModifiable = Value
        End Set
    End Property

    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. Reading DepartmentName, ShortCode or
    ''' DepartmentGLCode before it is set returns Nothing.
    ''' </summary>
    Private mstrDepartmentName As String
    Public Property DepartmentName() As String
        Get
            DepartmentName = mstrDepartmentName
        End Get
        Set(ByVal Value As String)
            mstrDepartmentName = Value
        End Set
    End Property

    Private mstrShortCode As String
    Public Property ShortCode() As String
        Get
            ShortCode = mstrShortCode
        End Get
        Set(ByVal Value As String)
            mstrShortCode = Value
        End Set
    End Property
    Private mstrDepartmentGLCode As String
    Public Property DepartmentGLCode() As String
        Get
            DepartmentGLCode = mstrDepartmentGLCode
        End Get
        Set(ByVal Value As String)
            mstrDepartmentGLCode = Value
        End Set
    End Property
End Class
