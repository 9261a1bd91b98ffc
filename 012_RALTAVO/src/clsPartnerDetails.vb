' Holds a set of partner details: names, a home address, an NI number, an employer name and
' address, and death status. Each is a read-write property over a private field. Every setter
' stores its value as given, with no trimming, no format check on the NI number or postcodes, and
' no link between fields. clsPartnerDetailss.Add creates instances empty, so unset strings read
' Nothing, Deceased reads False and DateOfDeath reads Date's default.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsPartnerDetails")> Public Class clsPartnerDetails

    Private Const mstr_MODULE_NAME As String = "clsPartnerDetails"

    ''' <summary>
    ''' The two identifiers are Long (64-bit), unlike the Integer identifiers in the P46 classes. A
    ''' value copied from one of these into an Integer can exceed Integer range and overflow on
    ''' conversion.
    ''' </summary>
    Private mlngPKPartnerDetails As Long
    Private mlngFKEmployee As Long
    ''' <summary>
    ''' Surname and Forenames are kept separate and never combined here, so any formatting of a full
    ''' name is left to the caller.
    ''' </summary>
    Private mstrSurname As String
    Private mstrForenames As String
    ''' <summary>
    ''' The home address is four free-text lines plus PostCode further down. Each line can be left
    ''' Nothing on its own, so a two-line address simply leaves Address3 and Address4 unset.
    ''' </summary>
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    ''' <summary>
    ''' NINumber is stored as a plain string with no format or length check.
    ''' </summary>
    Private mstrNINumber As String
    ''' <summary>
    ''' The employer block mirrors the home address, with a company name, four address lines and
    ''' EmployerPostCode. None of these fields depends on the home address fields.
    ''' </summary>
    Private mstrEmployersCompanyName As String
    Private mstrEmployerAddress1 As String
    Private mstrEmployerAddress2 As String
    Private mstrEmployerAddress3 As String
    Private mstrEmployerAddress4 As String
    ''' <summary>
    ''' Deceased and DateOfDeath are set separately and are not kept in step. A True flag with an
    ''' unset date, or a date with a False flag, is accepted as is.
    ''' </summary>
    Private mblnDeceased As Boolean
    Private mdtmDateOfDeath As Date
    ''' <summary>
    ''' PostCode and EmployerPostCode are declared after the other fields but hold the postcodes for
    ''' the home and employer address blocks respectively.
    ''' </summary>
    Private mstrPostCode As String
    Private mstrEmployerPostCode As String

    Public Property PKPartnerDetails() As Long
        Get
            PKPartnerDetails = mlngPKPartnerDetails
        End Get
        Set(ByVal Value As Long)
            mlngPKPartnerDetails = Value
        End Set
    End Property

    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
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

    Public Property Forenames() As String
        Get
            Forenames = mstrForenames
        End Get
        Set(ByVal Value As String)
            mstrForenames = Value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal Value As String)
            mstrAddress1 = Value
        End Set
    End Property

    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal Value As String)
            mstrAddress2 = Value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal Value As String)
            mstrAddress3 = Value
        End Set
    End Property

    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal Value As String)
            mstrAddress4 = Value
        End Set
    End Property

    Public Property NINumber() As String
        Get
            NINumber = mstrNINumber
        End Get
        Set(ByVal Value As String)
            mstrNINumber = Value
        End Set
    End Property

    Public Property EmployersCompanyName() As String
        Get
            EmployersCompanyName = mstrEmployersCompanyName
        End Get
        Set(ByVal Value As String)
            mstrEmployersCompanyName = Value
        End Set
    End Property

    Public Property EmployerAddress1() As String
        Get
            EmployerAddress1 = mstrEmployerAddress1
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress1 = Value
        End Set
    End Property

    Public Property EmployerAddress2() As String
        Get
            EmployerAddress2 = mstrEmployerAddress2
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress2 = Value
        End Set
    End Property

    Public Property EmployerAddress3() As String
        Get
            EmployerAddress3 = mstrEmployerAddress3
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress3 = Value
        End Set
    End Property

    Public Property EmployerAddress4() As String
        Get
            EmployerAddress4 = mstrEmployerAddress4
        End Get
        Set(ByVal Value As String)
            mstrEmployerAddress4 = Value
        End Set
    End Property

    Public Property Deceased() As Boolean
        Get
            Deceased = mblnDeceased
        End Get
        Set(ByVal Value As Boolean)
            mblnDeceased = Value
        End Set
    End Property

    Public Property DateOfDeath() As Date
        Get
            DateOfDeath = mdtmDateOfDeath
        End Get
        Set(ByVal Value As Date)
            mdtmDateOfDeath = Value
        End Set
    End Property

    Public Property PostCode() As String
        Get
            PostCode = mstrPostCode
        End Get
        Set(ByVal Value As String)
            mstrPostCode = Value
        End Set
    End Property

    Public Property EmployerPostCode() As String
        Get
            EmployerPostCode = mstrEmployerPostCode
        End Get
        Set(ByVal Value As String)
            mstrEmployerPostCode = Value
        End Set
    End Property

End Class
