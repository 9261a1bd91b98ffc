Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One sender lookup row; it has no Modifiable flag, unlike most lookup classes here.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUSender_NET.clsLUSender")> Public Class clsLUSender

    ''' <summary>
    ''' Integer keys here are 32-bit.
    ''' </summary>
    Private mlngPKLUSender As Integer
    Private mlngSortOrder As Integer 'local copy
    Private mstrSender As String 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUSender"
	
	
	
	Public Property PKLUSender() As Integer
		Get
			
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUSender
            PKLUSender = mlngPKLUSender
        End Get
        Set(ByVal Value As Integer)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.PKLUSender = 5
            mlngPKLUSender = Value
        End Set
    End Property



    ''' <summary>
    ''' Stored as given; nothing enforces unique sort values.
    ''' </summary>
    Public Property SortOrder() As Integer
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.SortOrder
            SortOrder = mlngSortOrder
        End Get
        Set(ByVal Value As Integer)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.SortOrder = 5
            mlngSortOrder = Value
        End Set
    End Property



    ''' <summary>
    ''' Free text, Nothing until assigned; no length or format is checked.
    ''' </summary>
    Public Property Sender() As String
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.Sender
            Sender = mstrSender
        End Get
        Set(ByVal Value As String)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.Sender = 5
            mstrSender = Value
        End Set
    End Property
End Class
