' Holds one registration record. It has the Integer references PKFBIRegistration, FKContact and
' FKLUSender, the identifiers SenderId and AgentID, AuthenicationValue, EmailAddress, Company,
' four agent address lines with AgentPostCode and AgentCountry, and DefaultCurrency. Every
' property is a direct read/write of its private field with no validation, trimming or formatting,
' so values come back exactly as they were set. clsFBIRegistrations.Add creates instances for
' callers to fill.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsFBIRegistration_NET.clsFBIRegistration")> Public Class clsFBIRegistration
	
	'local variable(s) to hold property value(s)
	Private Const mstr_MODULE_NAME As String = "clsFBIRegistration"
	''' <summary>
	''' The key fields here are 32-bit Integer, unlike the 64-bit Long keys of clsEYU; a Long above
	''' 2147483647 assigned to one overflows at run time.
	''' </summary>
	Private mlngPKFBIRegistration As Integer 'local copy
	Public Property PKFBIRegistration() As Integer
        Get
            PKFBIRegistration = mlngPKFBIRegistration
        End Get
        Set(ByVal Value As Integer)
            mlngPKFBIRegistration = Value
        End Set
	End Property
	Private mlngFKContact As Integer 'local copy
	Public Property FKContact() As Integer
        Get
            FKContact = mlngFKContact
        End Get
        Set(ByVal Value As Integer)
            mlngFKContact = Value
        End Set
	End Property
	''' <summary>
	''' All String fields start as Nothing, so an unset SenderId or AgentID reports Len 0 but throws
	''' if an instance method is called on it.
	''' </summary>
	Private mstrSenderId As String 'local copy
	Public Property SenderId() As String
        Get
            SenderId = mstrSenderId
        End Get
        Set(ByVal Value As String)
            mstrSenderId = Value
        End Set
	End Property
	Private mstrAuthenicationValue As String 'local copy
	Public Property AuthenicationValue() As String
        Get
            AuthenicationValue = mstrAuthenicationValue
        End Get
        Set(ByVal Value As String)
            mstrAuthenicationValue = Value
        End Set
	End Property
	''' <summary>
	''' EmailAddress is stored as free text; nothing here checks its format.
	''' </summary>
	Private mstrEmailAddress As String 'local copy
	Public Property EmailAddress() As String
        Get
            EmailAddress = mstrEmailAddress
        End Get
        Set(ByVal Value As String)
            mstrEmailAddress = Value
        End Set
	End Property
	Private mstrAgentID As String 'local copy
	Public Property AgentID() As String
        Get
            AgentID = mstrAgentID
        End Get
        Set(ByVal Value As String)
            mstrAgentID = Value
        End Set
	End Property
	Private mstrCompany As String 'local copy
	Public Property Company() As String
        Get
            Company = mstrCompany
        End Get
        Set(ByVal Value As String)
            mstrCompany = Value
        End Set
	End Property
	''' <summary>
	''' The four address lines are independent fields with no length or ordering rule, so a later
	''' line may be filled while an earlier one is left unset.
	''' </summary>
	Private mstrAgentAddressLine1 As String 'local copy
	Public Property AgentAddressLine1() As String
        Get
            AgentAddressLine1 = mstrAgentAddressLine1
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine1 = Value
        End Set
	End Property
	Private mstrAgentAddressLine2 As String 'local copy
	Public Property AgentAddressLine2() As String
        Get
            AgentAddressLine2 = mstrAgentAddressLine2
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine2 = Value
        End Set
	End Property
	Private mstrAgentAddressLine3 As String 'local copy
	Public Property AgentAddressLine3() As String
        Get
            AgentAddressLine3 = mstrAgentAddressLine3
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine3 = Value
        End Set
	End Property
	Private mstrAgentAddressLine4 As String 'local copy
	Public Property AgentAddressLine4() As String
        Get
            AgentAddressLine4 = mstrAgentAddressLine4
        End Get
        Set(ByVal Value As String)
            mstrAgentAddressLine4 = Value
        End Set
	End Property
	''' <summary>
	''' AgentPostCode and AgentCountry are plain strings, kept exactly as given.
	''' </summary>
	Private mstrAgentPostCode As String 'local copy
	Public Property AgentPostCode() As String
        Get
            AgentPostCode = mstrAgentPostCode
        End Get
        Set(ByVal Value As String)
            mstrAgentPostCode = Value
        End Set
	End Property
	Private mstrAgentCountry As String 'local copy
	Public Property AgentCountry() As String
        Get
            AgentCountry = mstrAgentCountry
        End Get
        Set(ByVal Value As String)
            mstrAgentCountry = Value
        End Set
	End Property
	''' <summary>
	''' DefaultCurrency is free text and is not checked against any list of currencies here.
	''' </summary>
	Private mstrDefaultCurrency As String 'local copy
	Public Property DefaultCurrency() As String
        Get
            DefaultCurrency = mstrDefaultCurrency
        End Get
        Set(ByVal Value As String)
            mstrDefaultCurrency = Value
        End Set
	End Property
	''' <summary>
	''' FKLUSender, like FKContact, reads as 0 until set, so an unset reference and a stored 0 look
	''' the same.
	''' </summary>
	Private mlngFKLUSender As Integer 'local copy
	Public Property FKLUSender() As Integer
        Get
            FKLUSender = mlngFKLUSender
        End Get
        Set(ByVal Value As Integer)
            mlngFKLUSender = Value
        End Set
	End Property
End Class
