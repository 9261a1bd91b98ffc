' Pairs one FKPortalTransaction with one FKPortalUpdate under its own key, storing the three Long
' values through properties that copy them unchanged.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
<ProgId("clsTempHolMaint_NET.clsLinkPortalTransactionToPortalUpdate")> Public Class clsLinkPortalTransactionToPortalUpdate
    '--- Start of code -------------------------------------------------------------------
    Const mstr_MODULE_NAME As String = "clsLinkPortalTransactionToPortalUpdate"
	
    ''' <summary>
    ''' All three start at 0, and nothing here checks that the two foreign keys are set or that the
    ''' pair is unique across objects.
    ''' </summary>
    Private mlngPKLinkPortalTransactionToPortalUpdate As Long
    Private mlngFKPortalTransaction As Long
    Private mlngFKPortalUpdate As Long

    Public Property PKLinkPortalTransactionToPortalUpdate() As Long
        Get
            PKLinkPortalTransactionToPortalUpdate = mlngPKLinkPortalTransactionToPortalUpdate
        End Get
        Set(ByVal Value As Long)
            mlngPKLinkPortalTransactionToPortalUpdate = Value
        End Set
    End Property

    Public Property FKPortalTransaction() As Long
        Get
            FKPortalTransaction = mlngFKPortalTransaction
        End Get
        Set(ByVal Value As Long)
            mlngFKPortalTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Changing FKPortalUpdate leaves FKPortalTransaction and the link key untouched, so
    ''' re-pointing a link is a single assignment.
    ''' </summary>
    Public Property FKPortalUpdate() As Long
        Get
            FKPortalUpdate = mlngFKPortalUpdate
        End Get
        Set(ByVal Value As Long)
            mlngFKPortalUpdate = Value
        End Set
    End Property
	
End Class
