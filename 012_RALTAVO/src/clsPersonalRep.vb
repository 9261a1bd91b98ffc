' Holds one personal rep record in memory: an integer key, two integer references, surname,
' forenames, four address lines and a postcode. Each property is a plain get and set over its own
' private field with no checking, trimming or formatting, so a getter returns exactly what was
' last assigned. clsPersonalReps.Add creates empty instances that the caller then fills in.
Imports System.Runtime.InteropServices

<ProgId("clsPersonalRep_NET.clsPersonalRep")> _
Public Class clsPersonalRep

' Class to hold the properties of a standard object, plus get and set methods

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPersonalRep"
     
    ' Object properties
    Private mlngPKPersonalRep As Integer
    ''' <summary>
    ''' Integer fields start at 0 until set, so an unset reference looks the same as one set to 0;
    ''' nothing here checks that a value matches an existing record.
    ''' </summary>
    Private mlngFKTitlePersonalRep As Integer
    Private mlngFKEmployee As Integer
    ''' <summary>
    ''' String fields hold Nothing until a value is assigned, so reading an unset name or address
    ''' line gives Nothing back.
    ''' </summary>
    Private mstrPersonalRepSurname As String
    Private mstrPersonalRepForenames As String
    Private mstrPersonalRepAddress1 As String
    Private mstrPersonalRepAddress2 As String
    Private mstrPersonalRepAddress3 As String
    Private mstrPersonalRepAddress4 As String
    ''' <summary>
    ''' The postcode is kept exactly as given, with no change of case and no format check.
    ''' </summary>
    Private mstrPersonalRepPostCode As String

    ' Properties - Get & Set
    ' pk
    Public Property PKPersonalRep() As Integer
        Get
            PKPersonalRep = mlngPKPersonalRep
        End Get
        Set(ByVal Value As Integer)
            ' Any integer is stored as passed, negatives included.
            mlngPKPersonalRep = Value
        End Set
    End Property
     
    ' fk title
    Public Property FKTitlePersonalRep() As Integer
        Get
            FKTitlePersonalRep = mlngFKTitlePersonalRep
        End Get
        Set(ByVal Value As Integer)
            mlngFKTitlePersonalRep = Value
        End Set
    End Property

    ' fk employee
    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property

    ' Surname
    Public Property PersonalRepSurname() As String
        Get
            PersonalRepSurname = mstrPersonalRepSurname
        End Get
        Set(ByVal Value As String)
            ' The surname and forenames are separate fields; setting one never alters the other.
            mstrPersonalRepSurname = Value
        End Set
    End Property

    ' Forenames
    Public Property PersonalRepForenames() As String
        Get
            PersonalRepForenames = mstrPersonalRepForenames
        End Get
        Set(ByVal Value As String)
            mstrPersonalRepForenames = Value
        End Set
    End Property
     
    ' Address1
    Public Property PersonalRepAddress1() As String
        Get
            PersonalRepAddress1 = mstrPersonalRepAddress1
        End Get
        Set(ByVal Value As String)
            mstrPersonalRepAddress1 = Value
        End Set
    End Property
     
    ' Address2
    Public Property PersonalRepAddress2() As String
        Get
            PersonalRepAddress2 = mstrPersonalRepAddress2
        End Get
        Set(ByVal Value As String)
            mstrPersonalRepAddress2 = Value
        End Set
    End Property
     
    ' Address3
    Public Property PersonalRepAddress3() As String
        Get
            PersonalRepAddress3 = mstrPersonalRepAddress3
        End Get
        Set(ByVal Value As String)
            mstrPersonalRepAddress3 = Value
        End Set
    End Property
     
    ' Address4
    Public Property PersonalRepAddress4() As String
        Get
            PersonalRepAddress4 = mstrPersonalRepAddress4
        End Get
        Set(ByVal Value As String)
            mstrPersonalRepAddress4 = Value
        End Set
    End Property
     
    ' Postcode
    Public Property PersonalRepPostCode() As String
        Get
            PersonalRepPostCode = mstrPersonalRepPostCode
        End Get
        Set(ByVal Value As String)
            mstrPersonalRepPostCode = Value
        End Set
    End Property
End Class
