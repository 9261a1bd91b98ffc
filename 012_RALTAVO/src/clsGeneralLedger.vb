' Holds one general ledger record as five values (an identifier, a company link, a code, a
' description and a modifiable flag), each read and written through a property. The
' clsGeneralLedgers collection creates instances of this type in its Add method, and callers then
' fill the properties in.
Option Strict Off
Option Explicit On

''' <summary>
''' The ProgId attribute makes the class creatable through COM under this name.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsGeneralLedger_NET.clsGeneralLedger")> Public Class clsGeneralLedger

	Private Const mstr_MODULE_NAME As String = "clsGeneralLedger"
    ''' <summary>
    ''' Until a setter runs, the Integer fields hold 0 and the String fields hold Nothing.
    ''' </summary>
    Private mlngPKGeneralLedger As Integer
    Private mlngFKCompany As Integer
    Private mstrGLCode As String 'local copy
    ''' <summary>
    ''' The flag defaults to False, and the class does not enforce it: the GLCode and GLDescription
    ''' setters accept changes whatever its value.
    ''' </summary>
    Private mblnModifiable As Boolean 'local copy
    Private mstrGLDescription As String 'local copy

    Public Property PKGeneralLedger() As Integer
        Get
            PKGeneralLedger = mlngPKGeneralLedger

        End Get
        Set(ByVal Value As Integer)
            ' Every setter stores its value as given, with no range or emptiness check.
            mlngPKGeneralLedger = Value


        End Set
    End Property

    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Integer)
            mlngFKCompany = Value


        End Set
    End Property

    Public Property GLCode() As String
        Get
            GLCode = mstrGLCode
        End Get
        Set(ByVal Value As String)
            mstrGLCode = Value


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

    Public Property GLDescription() As String
        Get
            GLDescription = mstrGLDescription
        End Get
        Set(ByVal Value As String)
            mstrGLDescription = Value


        End Set
    End Property
End Class
