''' <summary>
''' One online filing registration, with agent address details. Every property is a plain
''' pass-through: nothing is trimmed, length-limited or checked for format, and strings stay Nothing
''' until they are assigned.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsFBIRegistration_NET.clsFBIRegistration")> Public Class clsFBIRegistration
    'local constant(s)
    Private Const mstr_MODULE_NAME As String = "clsFBIRegistration"

    'local variable(s) to hold property value(s)
    Private mlngPKFBIRegistration As Integer
    ''' <summary>
    ''' These keys are Integer, unlike the Long keys in clsEYU and clsEYUNI. Moving a value across
    ''' needs a conversion, which overflows above 2,147,483,647.
    ''' </summary>
    Private mlngFKContact As Integer
    ''' <summary>
    ''' No uniqueness check happens here, so two registrations can carry the same SenderId.
    ''' </summary>
    Private mstrSenderId As String
    Private mstrAuthenicationValue As String
    ''' <summary>
    ''' Not validated, so an empty or malformed address is stored as given.
    ''' </summary>
    Private mstrEmailAddress As String
    Private mstrAgentID As String
    ''' <summary>
    ''' Held as a String here, whereas clsEOYValidation and clsGeneralLedger refer to a company
    ''' through an Integer FKCompany.
    ''' </summary>
    Private mstrCompany As String
    ''' <summary>
    ''' The four address lines are independent. A blank line in the middle is kept in place, not
    ''' closed up.
    ''' </summary>
    Private mstrAgentAddressLine1 As String
    Private mstrAgentAddressLine2 As String
    Private mstrAgentAddressLine3 As String
    Private mstrAgentAddressLine4 As String
    ''' <summary>
    ''' Postcode and country are not normalised for case or spacing.
    ''' </summary>
    Private mstrAgentPostCode As String
    Private mstrAgentCountry As String
    ''' <summary>
    ''' Not checked against any list of currency codes.
    ''' </summary>
    Private mstrDefaultCurrency As String
    ''' <summary>
    ''' Zero until assigned, like the other Integer keys in this class.
    ''' </summary>
    Private mlngFKLUSender As Integer

    Public Property PKFBIRegistration() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            PKFBIRegistration = mlngPKFBIRegistration
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngPKFBIRegistration = Value
        End Set
    End Property
    Public Property FKContact() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKContact = mlngFKContact
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngFKContact = Value
        End Set
    End Property
    Public Property SenderId() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            SenderId = mstrSenderId
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrSenderId = Value
        End Set
    End Property
    Public Property AuthenicationValue() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AuthenicationValue = mstrAuthenicationValue
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAuthenicationValue = Value
        End Set
    End Property
    Public Property EmailAddress() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            EmailAddress = mstrEmailAddress
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrEmailAddress = Value
        End Set
    End Property
    Public Property AgentID() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentID = mstrAgentID
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentID = Value
        End Set
    End Property
    Public Property Company() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            Company = mstrCompany
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrCompany = Value
        End Set
    End Property
    Public Property AgentAddressLine1() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentAddressLine1 = mstrAgentAddressLine1
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentAddressLine1 = Value
        End Set
    End Property
    Public Property AgentAddressLine2() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentAddressLine2 = mstrAgentAddressLine2
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentAddressLine2 = Value
        End Set
    End Property
    Public Property AgentAddressLine3() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentAddressLine3 = mstrAgentAddressLine3
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentAddressLine3 = Value
        End Set
    End Property
    Public Property AgentAddressLine4() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentAddressLine4 = mstrAgentAddressLine4
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentAddressLine4 = Value
        End Set
    End Property
    Public Property AgentPostCode() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentPostCode = mstrAgentPostCode
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentPostCode = Value
        End Set
    End Property
    Public Property AgentCountry() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            AgentCountry = mstrAgentCountry
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrAgentCountry = Value
        End Set
    End Property
    Public Property DefaultCurrency() As String
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            DefaultCurrency = mstrDefaultCurrency
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As String)
            mstrDefaultCurrency = Value
        End Set
    End Property
    Public Property FKLUSender() As Integer
        'used when retrieving value of a property, on the left side of an assignment.
        Get
            FKLUSender = mlngFKLUSender
        End Get
        'used when assigning a value to the property, on the right side of an assignment.
        Set(ByVal Value As Integer)
            mlngFKLUSender = Value
        End Set
    End Property

End Class
