''' <summary>
''' One general ledger code belonging to a company. Properties are plain pass-throughs without
''' validation.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsGeneralLedger_NET.clsGeneralLedger")> Public Class clsGeneralLedger

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsGeneralLedger"

    'local variable(s) to hold property value(s)
    Private mlngPKGeneralLedger As Integer
    Private mlngFKCompany As Integer
    ''' <summary>
    ''' No uniqueness check within FKCompany happens here, so duplicate codes are accepted.
    ''' </summary>
    Private mstrGLCode As String
    ''' <summary>
    ''' Modifiable is only a stored flag, False by default. The setters for GLCode and GLDescription
    ''' accept changes whatever it holds.
    ''' </summary>
    Private mblnModifiable As Boolean
    ''' <summary>
    ''' Nothing until set, with no length or content rule applied.
    ''' </summary>
    Private mstrGLDescription As String

    Public Property PKGeneralLedger() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PKGeneralLedger = mlngPKGeneralLedger
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngPKGeneralLedger = Value
        End Set
    End Property
    Public Property FKCompany() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKCompany = mlngFKCompany
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngFKCompany = Value
        End Set
    End Property
    Public Property GLCode() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            GLCode = mstrGLCode
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrGLCode = Value
        End Set
    End Property
    Public Property Modifiable() As Boolean
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            Modifiable = mblnModifiable
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Boolean)
            mblnModifiable = Value
        End Set
    End Property
    Public Property GLDescription() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            GLDescription = mstrGLDescription
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrGLDescription = Value
        End Set
    End Property

End Class
