''' <summary>
''' Holds an integer ID, two tag strings and one value slot per type (long, double, two strings,
''' date and boolean), each exposed by a plain get/set property with no validation or conversion.
''' Callers fill only the slots they need and leave the rest at the type defaults.
''' </summary>
Public Class clsGenericData

    ''' <summary>
    ''' The ID is not checked for uniqueness or range, so zero means unset as well as a real ID of
    ''' zero.
    ''' </summary>
    Private mintID As Integer
    Private mlngValue As Long
    Private mdblValue As Double
    ''' <summary>
    ''' Both string slots and both tags stay Nothing until assigned, so readers should allow for
    ''' Nothing as well as an empty string.
    ''' </summary>
    Private mstrValue As String
    Private mstrValue2 As String
    ''' <summary>
    ''' An unset date keeps the default Date value, which cannot be told apart from that value
    ''' deliberately stored.
    ''' </summary>
    Private mdtmValue As Date
    ''' <summary>
    ''' False is both the default and a possible stored value.
    ''' </summary>
    Private mblnValue As Boolean
    Private mstrTag As String
    Private mstrTag2 As String

#Region "Properties"

    Public Property intID As Integer
        Get
            intID = mintID
        End Get
        Set(value As Integer)
            mintID = value
        End Set
    End Property

    Public Property lngValue As Long
        Get
            lngValue = mlngValue
        End Get
        Set(value As Long)
            mlngValue = value
        End Set
    End Property

    Public Property dblValue As Double
        Get
            dblValue = mdblValue
        End Get
        Set(value As Double)
            mdblValue = value
        End Set
    End Property

    Public Property strValue2 As String
        Get
            strValue2 = mstrValue2
        End Get
        Set(value As String)
            mstrValue2 = value
        End Set
    End Property

    Public Property strValue As String
        Get
            strValue = mstrValue
        End Get
        Set(value As String)
            mstrValue = value
        End Set
    End Property

    Public Property dtmValue As Date
        Get
            dtmValue = mdtmValue
        End Get
        Set(value As Date)
            mdtmValue = value
        End Set
    End Property

    Public Property blnValue As Boolean
        Get
            blnValue = mblnValue
        End Get
        Set(value As Boolean)
            mblnValue = value
        End Set
    End Property

    Public Property strTag As String
        Get
            strTag = mstrTag
        End Get
        Set(value As String)
            mstrTag = value
        End Set
    End Property

    Public Property strTag2 As String
        Get
            strTag2 = mstrTag2
        End Get
        Set(value As String)
            mstrTag2 = value
        End Set
    End Property

#End Region

End Class
