' Holds one payment source: its key, name text, company key, NEST reference text and a second key
' pair prefixed W. Every property stores and returns its field as given; clsPaymentSources.Add
' creates instances with Longs at 0 and strings at Nothing for callers to fill.
Imports Microsoft.VisualBasic
Imports TALMEVIK1617DAEOY

Public Class clsPaymentSource

    Private Const mstr_MODULE_NAME As String = "clsPaymentSource"

    Private mlngPKPaymentSource As Long
    ''' <summary>
    ''' Both strings start as Nothing, not an empty string, until their setters run.
    ''' </summary>
    Private mstrPaymentSource As String
    Private mlngFKCompany As Long
    Private mstrNESTPaymentSourceReference As String
    ''' <summary>
    ''' The W-prefixed keys are kept apart from PKPaymentSource and FKCompany; setting one pair
    ''' never changes the other.
    ''' </summary>
    Private mlngWPKPortalPaymentSource As Long
    Private mlngWFKCompany As Long

    Public Property PKPaymentSource() As Long
        Get
            PKPaymentSource = mlngPKPaymentSource
        End Get
        Set(ByVal value As Long)
            '  Set Properties
            mlngPKPaymentSource = value
        End Set
    End Property

    Public Property PaymentSource() As String
        Get
            PaymentSource = mstrPaymentSource
        End Get
        Set(ByVal value As String)
            '  Set Properties
            mstrPaymentSource = value
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal value As Long)
            '  Set Properties
            mlngFKCompany = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as passed, with no trimming or length check.
    ''' </summary>
    Public Property NESTPaymentSourceReference() As String
        Get
            NESTPaymentSourceReference = mstrNESTPaymentSourceReference
        End Get
        Set(ByVal value As String)
            '  Set Properties
            mstrNESTPaymentSourceReference = value
        End Set
    End Property

    Public Property WPKPortalPaymentSource() As Long
        Get
            WPKPortalPaymentSource = mlngWPKPortalPaymentSource
        End Get
        Set(ByVal value As Long)
            'Set Properties
            mlngWPKPortalPaymentSource = value
        End Set
    End Property

    Public Property WFKCompany() As Long
        Get
            WFKCompany = mlngWFKCompany
        End Get
        Set(ByVal value As Long)
            'Set Properties
            mlngWFKCompany = value
        End Set
    End Property

End Class
