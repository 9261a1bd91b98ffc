''' <summary>
''' Holds one header's values, eight as text and two as flags, in private fields that each property
''' reads and writes directly; no property checks, converts or links its value to another, so
''' callers must set and interpret each value themselves.
''' </summary>
Friend Class clsBulkPayHeader

    ''' <summary>
    ''' Text fields hold Nothing, not an empty string, until their property is set.
    ''' </summary>
    Private mstrCompanyName As String
    Private mstrDepartment As String
    Private mstrDivision As String
    Private mstrLocation As String
    Private mstrHourlySalary As String
    Private mstrPayFrequency As String
    Private mstrIncreaseDecrease As String
    Private mstrUpliftAmount As String
    ''' <summary>
    ''' Both flags start as False, and the class lets both be True at once or neither.
    ''' </summary>
    Private mblnPercentage As Boolean
    Private mblnPerofSalary As Boolean

    Public Property CompanyName() As String
        Get
            Return mstrCompanyName
        End Get
        Set(value As String)
            mstrCompanyName = value
        End Set
    End Property

    Public Property PerofSalary() As Boolean
        Get
            Return mblnPerofSalary
        End Get
        Set(value As Boolean)
            mblnPerofSalary = value
        End Set
    End Property

    Public Property Department() As String
        Get
            Return mstrDepartment
        End Get
        Set(value As String)
            mstrDepartment = value
        End Set
    End Property

    Public Property Division() As String
        Get
            Return mstrDivision
        End Get
        Set(value As String)
            mstrDivision = value
        End Set
    End Property
    Public Property Location() As String
        Get
            Return mstrLocation
        End Get
        Set(value As String)
            mstrLocation = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as text, so a value that is not a number is kept and returned unchanged, and any
    ''' parsing falls to the caller.
    ''' </summary>
    Public Property HourlySalary() As String
        Get
            Return mstrHourlySalary
        End Get
        Set(value As String)
            mstrHourlySalary = value
        End Set
    End Property
    Public Property PayFrequency() As String
        Get
            Return mstrPayFrequency
        End Get
        Set(value As String)
            mstrPayFrequency = value
        End Set
    End Property
    Public Property IncreaseDecrease() As String
        Get
            Return mstrIncreaseDecrease
        End Get
        Set(value As String)
            mstrIncreaseDecrease = value
        End Set
    End Property
    ''' <summary>
    ''' Also text: no sign or range is checked here, and IncreaseDecrease is held separately and
    ''' never applied to this value.
    ''' </summary>
    Public Property UpliftAmount() As String
        Get
            Return mstrUpliftAmount
        End Get
        Set(value As String)
            mstrUpliftAmount = value
        End Set
    End Property
    ''' <summary>
    ''' Reading this flag never consults PerofSalary; each returns only its own field.
    ''' </summary>
    Public Property Percentage() As Boolean
        Get
            Return mblnPercentage
        End Get
        Set(value As Boolean)
            mblnPercentage = value
        End Set
    End Property
End Class
