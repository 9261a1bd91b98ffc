' Holds one correlation record: an Integer key, the EOYP38ACorreleationID string, a status string,
' an error string and a Blank flag, each behind a read/write property with no logic.
Option Explicit On
Imports ADODB
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<ProgId("clsP38ACorrelationID_NET.clsP38ACorrelationID")> _
Public Class clsP38ACorrelationID

    Private Const mstr_MODULE_NAME As String = "clsP38ACorrelationID"

    Private mlngPKP38ACorrelationID As Integer
    ''' <summary>
    ''' The property keeps the same spelling as its field, EOYP38ACorreleationID, and callers must
    ''' use that exact name.
    ''' </summary>
    Private mstrEOYP38ACorreleationID As String
    Private mstrEOYP38AStatus As String
    Private mstrEOYP38AError As String
    ''' <summary>
    ''' Blank starts False and is never derived from the string fields, so an empty status or error
    ''' does not set it.
    ''' </summary>
    Private mblnBlank As Boolean


    Public Property PKP38ACorrelationID() As Integer
        Get
            PKP38ACorrelationID = mlngPKP38ACorrelationID
        End Get
        Set(ByVal Value As Integer)
            mlngPKP38ACorrelationID = Value
        End Set
    End Property

    Public Property EOYP38ACorreleationID() As String
        Get
            EOYP38ACorreleationID = mstrEOYP38ACorreleationID
        End Get
        Set(ByVal Value As String)
            mstrEOYP38ACorreleationID = Value
        End Set
    End Property

    Public Property EOYP38AStatus() As String
        Get
            EOYP38AStatus = mstrEOYP38AStatus
        End Get
        Set(ByVal Value As String)
            mstrEOYP38AStatus = Value
        End Set
    End Property

    Public Property EOYP38AError() As String
        Get
            EOYP38AError = mstrEOYP38AError
        End Get
        Set(ByVal Value As String)
            mstrEOYP38AError = Value
        End Set
    End Property

    Public Property Blank() As Boolean
        Get
            Blank = mblnBlank
        End Get
        Set(ByVal Value As Boolean)
            mblnBlank = Value
        End Set
    End Property


End Class
