' Holds one title lookup row as plain fields behind read/write properties, with no validation or
' defaults beyond the language's own: numbers start at 0, Modifiable at False and Title at
' Nothing. Gender is a bare Integer, and nothing here limits which values it may take.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsLUTitle_NET.clsLUTitle")> _
Public Class clsLUTitle

    Private Const mstr_MODULE_NAME As String = "clsLUTitle"
    Private mlngPKLUTitle As Integer
    ''' <summary>
    ''' SortOrder is only stored; this class does no ordering with it.
    ''' </summary>
    Private mlngSortOrder As Integer
    Private mblnModifiable As Boolean
    Private mstrTitle As String
    Private mlngGender As Integer

    Public Property PKLUTitle() As Integer
        Get
            PKLUTitle = mlngPKLUTitle
        End Get
        Set(ByVal Value As Integer)
            mlngPKLUTitle = Value
        End Set
    End Property

    Public Property SortOrder() As Integer
        Get
            SortOrder = mlngSortOrder
        End Get
        Set(ByVal Value As Integer)
            mlngSortOrder = Value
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

    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get
        Set(ByVal Value As String)
            mstrTitle = Value
        End Set
    End Property

    Public Property Gender() As Integer
        Get
            Gender = mlngGender
        End Get
        Set(ByVal Value As Integer)
            mlngGender = Value
        End Set
    End Property


End Class
