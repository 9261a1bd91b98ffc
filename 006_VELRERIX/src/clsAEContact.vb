''' <summary>
''' Holds one contact record as plain values, with Long fields for keys, codes and status and String
''' fields for names, email, phone, company, four address lines, postcode and country. Every
''' property is a direct get/set over its own private field, with no validation, conversion or side
''' effect, so a caller reads back exactly what it stored. clsAEContacts.Add creates empty
''' instances, and the caller fills in properties on the returned object. No property depends on
''' another, so they can be set in any order.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsAEContact")> _
Public Class clsAEContact

    Private Const mstr_MODULE_NAME As String = "clsAEContact"
    ''' <summary>
    ''' Long fields start at 0. A zero PKAEContact or FKCompany therefore reads the same whether it
    ''' was never assigned or was assigned 0, and the class cannot tell the two apart.
    ''' </summary>
    Private mlngPKAEContact As Long
    Private mlngFKLUTitle As Long
    Private mlngContactType As Long
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. Reading an unset Surname, Email or
    ''' address line returns Nothing, so callers that call string methods on the result must allow
    ''' for that.
    ''' </summary>
    Private mstrSurname As String
    Private mstrForename As String
    Private mstrEmail As String
    Private mstrTelephoneNumber As String
    Private mstrCompanyName As String
    ''' <summary>
    ''' The four address lines are independent fields. Nothing here orders, trims or joins them, so
    ''' a blank Address2 with a filled Address3 is kept as given.
    ''' </summary>
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode As String
    Private mstrCountry As String
    Private mlngFKCompany As Long
    Private mlngWPKAEContact As Long
    Private mlngenmPortalRowStatus As Long

    ''' <summary>
    ''' Each Get assigns to the property name, which returns that value just as a Return statement
    ''' would.
    ''' </summary>
    Public Property PKAEContact() As Long
        Get
            PKAEContact = mlngPKAEContact
        End Get
        Set(ByVal value As Long)
            mlngPKAEContact = value
        End Set
    End Property
    Public Property FKLUTitle() As Long
        Get
            FKLUTitle = mlngFKLUTitle
        End Get
        Set(ByVal value As Long)
            mlngFKLUTitle = value
        End Set
    End Property
    Public Property ContactType() As Long
        Get
            ContactType = mlngContactType
        End Get
        Set(ByVal value As Long)
            mlngContactType = value
        End Set
    End Property
    Public Property Surname() As String
        Get
            Surname = mstrSurname
        End Get
        Set(ByVal value As String)
            mstrSurname = value
        End Set
    End Property
    Public Property Forename() As String
        Get
            Forename = mstrForename
        End Get
        Set(ByVal value As String)
            mstrForename = value
        End Set
    End Property
    Public Property Email() As String
        Get
            Email = mstrEmail
        End Get
        Set(ByVal value As String)
            mstrEmail = value
        End Set
    End Property
    Public Property TelephoneNumber() As String
        Get
            TelephoneNumber = mstrTelephoneNumber
        End Get
        Set(ByVal value As String)
            mstrTelephoneNumber = value
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal value As String)
            mstrCompanyName = value
        End Set
    End Property
    Public Property Address1() As String
        Get
            Address1 = mstrAddress1
        End Get
        Set(ByVal value As String)
            mstrAddress1 = value
        End Set
    End Property
    Public Property Address2() As String
        Get
            Address2 = mstrAddress2
        End Get
        Set(ByVal value As String)
            mstrAddress2 = value
        End Set
    End Property
    Public Property Address3() As String
        Get
            Address3 = mstrAddress3
        End Get
        Set(ByVal value As String)
            mstrAddress3 = value
        End Set
    End Property
    Public Property Address4() As String
        Get
            Address4 = mstrAddress4
        End Get
        Set(ByVal value As String)
            mstrAddress4 = value
        End Set
    End Property
    Public Property Postcode() As String
        Get
            Postcode = mstrPostcode
        End Get
        Set(ByVal value As String)
            mstrPostcode = value
        End Set
    End Property
    Public Property Country() As String
        Get
            Country = mstrCountry
        End Get
        Set(ByVal value As String)
            mstrCountry = value
        End Set
    End Property
    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal value As Long)
            mlngFKCompany = value
        End Set
    End Property
    Public Property WPKAEContact() As Long
        Get
            WPKAEContact = mlngWPKAEContact
        End Get
        Set(ByVal value As Long)
            mlngWPKAEContact = value
        End Set
    End Property
    ''' <summary>
    ''' enmPortalRowStatus is stored as a plain Long, so any number is accepted and no enumeration
    ''' limits it here.
    ''' </summary>
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal value As Long)
            mlngenmPortalRowStatus = value
        End Set
    End Property

End Class
