Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB

''' <summary>
''' One tax year lookup row; properties store values without checks and start at 0, False or
''' Nothing.
''' </summary>
<Runtime.InteropServices.ProgId("clsLUTaxYear_NET.clsLUTaxYear")> Public Class clsLUTaxYear
	
	Private mlngPKLUTaxYear As Integer
	Private mlngSortOrder As Integer 'local copy
	Private mblnModifiable As Boolean 'local copy
	Private mstrTaxYear As String 'local copy

	Private Const mstr_MODULE_NAME As String = "clsLUTaxYear"
	
	
	
	''' <summary>
	''' Integer keys here are 32-bit.
	''' </summary>
	Public Property PKLUTaxYear() As Integer
		Get
			
			'used when retrieving value of a property, on the right side of an assignment.
			'Syntax: Debug.Print X.PKLUTaxYear
            PKLUTaxYear = mlngPKLUTaxYear
        End Get
        Set(ByVal Value As Integer)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.PKLUTaxYear = 5
            mlngPKLUTaxYear = Value
        End Set
    End Property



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
    ''' With Option Strict Off, 5 converts to True and 0 to False.
    ''' </summary>
    Public Property Modifiable() As Boolean
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.Modifiable
            Modifiable = mblnModifiable
        End Get
        Set(ByVal Value As Boolean)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.Modifiable = 5
            mblnModifiable = Value
        End Set
    End Property



    ''' <summary>
    ''' The tax year is kept as text, so its format is whatever the caller stores; nothing parses or
    ''' checks it.
    ''' </summary>
    Public Property TaxYear() As String
        Get
            'used when retrieving value of a property, on the right side of an assignment.
            'Syntax: Debug.Print X.TaxYear
            TaxYear = mstrTaxYear
        End Get
        Set(ByVal Value As String)
            'used when assigning a value to the property, on the left side of an assignment.
            'Syntax: X.TaxYear = 5
            mstrTaxYear = Value
        End Set
    End Property

End Class
