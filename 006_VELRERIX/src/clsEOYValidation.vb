''' <summary>
''' One validation message tied to an employee and a pay period. Every property stores what it is
''' given without checks. Strings stay Nothing and numbers stay zero until they are set.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEOYValidation_NET.clsEOYValidation")> Public Class clsEOYValidation

    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsEOYValidation"

    'local variable(s) to hold property value(s)
    Private mlngPKEOYValidation As Integer
    ''' <summary>
    ''' Plain Integer copy of a key. Nothing here checks it against any other record.
    ''' </summary>
    Private mlngFKCompany As Integer
    Private mstrDescription As String
    Private mstrEmployeeName As String
    ''' <summary>
    ''' Kept as a String, so leading zeros and spacing are preserved exactly as assigned.
    ''' </summary>
    Private mstrEmployeeStaffNo As String
    ''' <summary>
    ''' No range is enforced, so zero, negative or out-of-year values are accepted as they are.
    ''' </summary>
    Private mlngPayPeriod As Integer

    Public Property PKEOYValidation() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PKEOYValidation = mlngPKEOYValidation
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngPKEOYValidation = Value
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
    Public Property Description() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            ' Returns Nothing, not an empty string, if Description was never assigned. Callers
            ' that concatenate or measure it should allow for that.
            Description = mstrDescription
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrDescription = Value
        End Set
    End Property
    Public Property EmployeeName() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            EmployeeName = mstrEmployeeName
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrEmployeeName = Value
        End Set
    End Property
    Public Property EmployeeStaffNo() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            EmployeeStaffNo = mstrEmployeeStaffNo
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrEmployeeStaffNo = Value
        End Set
    End Property
    Public Property PayPeriod() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PayPeriod = mlngPayPeriod
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngPayPeriod = Value
        End Set
    End Property

End Class
