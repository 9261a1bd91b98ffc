''' <summary>
''' Holds one employee's details: title, two forenames, surname, NINO, old and new WkNo values, four
''' address lines, postcode, country, company name and an integer key. Each property reads and
''' writes its own private field. Only Title changes the value before storing it. Objects of this
''' class are created and gathered by clsWNUs, whose Add returns a fresh instance for the caller to
''' fill.
''' </summary>
Friend Class clsWNU
    Private Const mstr_MODULE_NAME As String = "clsWNU"

    ''' <summary>
    ''' Stored title is empty when "(None)" was assigned, otherwise at most four characters; it
    ''' stays Nothing until the setter runs.
    ''' </summary>
    Private mstrTitle As String
    Private mstrForename1 As String
    Private mstrForename2 As String
    Private mstrSurname As String
    Private mstrNINO As String
    Private mstrNewWkNo As String
    ''' <summary>
    ''' Integer key for the employee record; it stays 0 until PKEmployee is assigned.
    ''' </summary>
    Private mlngPKEmployee As Integer
    Private mstrEmployeeAddressLine1 As String
    Private mstrEmployeeAddressLine2 As String
    Private mstrEmployeeAddressLine3 As String
    Private mstrEmployeeAddressLine4 As String
    Private mstrEmployeePostcode As String
    Private mstrEmployeeCountry As String
    Private mstrCompanyName As String
    Private mstrOldWkNo As String

    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

    Public Property EmployeePostcode() As String
        Get
            EmployeePostcode = mstrEmployeePostcode
        End Get
        Set(ByVal Value As String)
            mstrEmployeePostcode = Value
        End Set
    End Property

    Public Property EmployeeCountry() As String
        Get
            EmployeeCountry = mstrEmployeeCountry
        End Get
        Set(ByVal Value As String)
            mstrEmployeeCountry = Value
        End Set
    End Property

    Public Property EmployeeAddressLine4() As String
        Get
            EmployeeAddressLine4 = mstrEmployeeAddressLine4
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine4 = Value
        End Set
    End Property

    Public Property EmployeeAddressLine3() As String
        Get
            EmployeeAddressLine3 = mstrEmployeeAddressLine3
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine3 = Value
        End Set
    End Property

    Public Property EmployeeAddressLine2() As String
        Get
            EmployeeAddressLine2 = mstrEmployeeAddressLine2
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine2 = Value
        End Set
    End Property

    Public Property EmployeeAddressLine1() As String
        Get
            EmployeeAddressLine1 = mstrEmployeeAddressLine1
        End Get
        Set(ByVal Value As String)
            mstrEmployeeAddressLine1 = Value
        End Set
    End Property

    Public Property PKEmployee() As Integer
        Get
            PKEmployee = mlngPKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployee = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Title = mstrTitle
        End Get
        Set(ByVal Value As String)
            ' The exact text "(None)" is stored as an empty title rather than being cut down to
            ' "(Non".
            If Value = "(None)" Then
                mstrTitle = ""
            Else
                ' Periods become spaces, outer spaces are trimmed, and then the first four
                ' characters are kept: "Mrs." gives "Mrs", "Prof." gives "Prof" and "Doctor" gives
                ' "Doct". Because the trim comes before the cut, "Dr. A" becomes "Dr  A" and then
                ' "Dr  ", which ends in spaces.
                Value = Microsoft.VisualBasic.Left$(Trim(Replace(Value, ".", " ")), 4)
                mstrTitle = Value
            End If
        End Set
    End Property

    Public Property Forename1() As String
        Get
            Forename1 = mstrForename1
        End Get
        Set(ByVal Value As String)
            mstrForename1 = Value
        End Set
    End Property

    Public Property Forename2() As String
        Get
            Forename2 = mstrForename2
        End Get
        Set(ByVal Value As String)
            mstrForename2 = Value
        End Set
    End Property

    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(ByVal Value As String)
            mstrSurname = Value
        End Set
    End Property

    Public Property NINO() As String
        Get
            NINO = mstrNINO
        End Get
        Set(ByVal Value As String)
            mstrNINO = Value
        End Set
    End Property

    ''' <summary>
    ''' NewWkNo and OldWkNo are stored exactly as given, with no trimming or length limit, unlike
    ''' Title.
    ''' </summary>
    Public Property NewWkNo() As String
        Get
            NewWkNo = mstrNewWkNo
        End Get
        Set(ByVal Value As String)
            mstrNewWkNo = Value
        End Set
    End Property

    Public Property OldWkNo() As String
        Get
            OldWkNo = mstrOldWkNo
        End Get
        Set(ByVal Value As String)
            mstrOldWkNo = Value
        End Set
    End Property

End Class
