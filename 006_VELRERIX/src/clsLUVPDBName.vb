' Holds one lookup row as four plain fields behind read/write properties: a key, a sort position,
' a Modifiable flag and the VPDBName text. Nothing is checked or computed, so values read back are
' exactly those last set, or 0, False and Nothing before any set.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsLUVPDBName_NET.clsLUVPDBName")> _
Public Class clsLUVPDBName

    Private Const mstr_MODULE_NAME As String = "clsLUVPDBName"
    Private mlngPKLUVPDBName As Integer
    Private mlngSortOrder As Integer
    Private mblnModifiable As Boolean
    Private mstrVPDBName As String

    Public Property PKLUVPDBName() As Integer
        Get
            PKLUVPDBName = mlngPKLUVPDBName
        End Get
        Set(ByVal Value As Integer)
            mlngPKLUVPDBName = Value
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

    Public Property VPDBName() As String
        Get
            VPDBName = mstrVPDBName
        End Get
        Set(ByVal Value As String)
            mstrVPDBName = Value
        End Set
    End Property

End Class
