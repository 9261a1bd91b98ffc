' Holds the values of one beneficiary record in private fields and exposes each one through a
' read-write property. There is no validation, no loading and no saving here: a setter stores its
' argument as given, and the getter returns it unchanged. clsBeneficiarys.Add creates instances of
' this class and hands them back to the caller, who then fills the properties.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' ProgId sets the name COM clients use to create this class, so changing the string breaks any
''' client that looks up the old name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsBeneficiary")> _
Public Class clsBeneficiary

'=======================================================================
'clsBeneficiary
'
'Handling for retrieval and maintenance of Beneficiary and its properties.
'=======================================================================

    Private Const mstr_MODULE_NAME As String = "clsBeneficiary"

    ''' <summary>
    ''' Key fields are Long, a 64-bit value in VB.NET, and start at 0 until a caller sets them.
    ''' </summary>
    Private mlngPKBeneficiary As Long
    Private mlngFKBankAccount As Long
    ''' <summary>
    ''' Boolean fields start as False, so a new instance reads as not Pensions, not DefaultRecord
    ''' and not Locked.
    ''' </summary>
    Private mblnPensions As Boolean
    ''' <summary>
    ''' String fields start as Nothing rather than "", so a getter called before its setter returns
    ''' Nothing and callers must allow for that.
    ''' </summary>
    Private mstrBeneficiary As String
    Private mstrAddress1 As String
    Private mstrAddress2 As String
    Private mstrAddress3 As String
    Private mstrAddress4 As String
    Private mstrPostcode  As String
    Private mstrPhoneNumber   As String
    Private mstrEmail As String
    Private mblnDefaultRecord As Boolean
    Private mstrNOWScheme As String
    Private mstrNOWSchemeCategory As String
    Private mstrNOWPayPointCode As String
    Private mstrNOWEmployerIdentifier As String
    Private mstrNOWSchemeIndicator As String
    Private mstrNESTEmployerRef As String
    Private mlngFKBeneficiaryType As Long

    ''' <summary>
    ''' This is kept apart from mlngPKBeneficiary, and neither value is ever copied to the other.
    ''' </summary>
    Private mlngWPKBeneficiary As Long
    ''' <summary>
    ''' This is stored as a plain Long, so any number is accepted and nothing checks it against a
    ''' set of allowed values.
    ''' </summary>
    Private mlngenmPortalRowStatus As Long

    ''' <summary>
    ''' Only this flag's own property reads or writes it, and no setter checks it, so a Locked
    ''' instance can still be changed through every property.
    ''' </summary>
    Private mblnLocked As Boolean

''' <summary>
''' The getters return their value by assigning to the property name, which is the VB way of setting
''' the Get result.
''' </summary>
Public Property PKBeneficiary() As Long
    Get
        PKBeneficiary = mlngPKBeneficiary
    End Get
    Set(vlngNewValue As Long)
        mlngPKBeneficiary = vlngNewValue
    End Set
End Property
Public Property FKBankAccount() As Long
    Get
        FKBankAccount = mlngFKBankAccount
    End Get
    Set(vlngNewValue As Long)
        mlngFKBankAccount = vlngNewValue
    End Set
End Property
Public Property Pensions()  As Boolean
    Get
        Pensions = mblnPensions
    End Get
    Set(vblnNewValue As Boolean)
        mblnPensions = vblnNewValue
    End Set
End Property
Public Property Beneficiary()  As String
    Get
        Beneficiary = mstrBeneficiary
    End Get
    Set(vstrNewValue As String)
        mstrBeneficiary = vstrNewValue
    End Set
End Property
Public Property Address1()  As String
    Get
        Address1 = mstrAddress1
    End Get
    Set(vstrNewValue As String)
        mstrAddress1 = vstrNewValue
    End Set
End Property
Public Property Address2()  As String
    Get
        Address2 = mstrAddress2
    End Get
    Set(vstrNewValue As String)
        mstrAddress2 = vstrNewValue
    End Set
End Property
Public Property Address3()  As String
    Get
        Address3 = mstrAddress3
    End Get
    Set(vstrNewValue As String)
        mstrAddress3 = vstrNewValue
    End Set
End Property
Public Property Address4()  As String
    Get
        Address4 = mstrAddress4
    End Get
    Set(vstrNewValue As String)
        mstrAddress4 = vstrNewValue
    End Set
End Property
Public Property Postcode()  As String
    Get
        Postcode  = mstrPostcode  
    End Get
    Set(vstrNewValue As String)
        mstrPostcode  = vstrNewValue
    End Set
End Property
Public Property PhoneNumber()  As String
    Get
        PhoneNumber  = mstrPhoneNumber
    End Get
    Set(vstrNewValue As String)
        mstrPhoneNumber  = vstrNewValue
    End Set
End Property
Public Property Email()  As String
    Get
        Email = mstrEmail
    End Get
    Set(vstrNewValue As String)
        mstrEmail = vstrNewValue
    End Set
End Property
Public Property DefaultRecord()  As Boolean
    Get
        DefaultRecord = mblnDefaultRecord
    End Get
    Set(vblnNewValue As Boolean)
        mblnDefaultRecord = vblnNewValue
    End Set
End Property

Public Property NOWScheme()  As String
    Get
        NOWScheme = mstrNOWScheme
    End Get
    Set(vstrNewValue As String)
        mstrNOWScheme = vstrNewValue
    End Set
End Property
Public Property NOWSchemeCategory()  As String
    Get
        NOWSchemeCategory = mstrNOWSchemeCategory
    End Get
    Set(vstrNewValue As String)
        mstrNOWSchemeCategory = vstrNewValue
    End Set
End Property
Public Property NOWPayPointCode()  As String
    Get
        NOWPayPointCode = mstrNOWPayPointCode
    End Get
    Set(vstrNewValue As String)
        mstrNOWPayPointCode = vstrNewValue
    End Set
End Property
Public Property NOWEmployerIdentifier()  As String
    Get
        NOWEmployerIdentifier = mstrNOWEmployerIdentifier
    End Get
    Set(vstrNewValue As String)
        mstrNOWEmployerIdentifier = vstrNewValue
    End Set
End Property
Public Property NOWSchemeIndicator()  As String
    Get
        NOWSchemeIndicator = mstrNOWSchemeIndicator
    End Get
    Set(vstrNewValue As String)
        mstrNOWSchemeIndicator = vstrNewValue
    End Set
End Property
Public Property NESTEmployerRef()  As String
    Get
        NESTEmployerRef = mstrNESTEmployerRef
    End Get
    Set(vstrNewValue As String)
        mstrNESTEmployerRef = vstrNewValue
    End Set
End Property
Public Property FKBeneficiaryType () As Long
    Get
        FKBeneficiaryType  = mlngFKBeneficiaryType
    End Get
    Set(vlngNewValue As Long)
        mlngFKBeneficiaryType = vlngNewValue
    End Set
End Property

Public Property WPKBeneficiary() As Long
    Get
        WPKBeneficiary = mlngWPKBeneficiary
    End Get
    Set(vlngNewValue As Long)
        mlngWPKBeneficiary = vlngNewValue
    End Set
End Property
Public Property enmPortalRowStatus() As Long
    Get
        enmPortalRowStatus = mlngenmPortalRowStatus
    End Get
    Set(vlngNewValue As Long)
        mlngenmPortalRowStatus = vlngNewValue
    End Set
End Property
Public Property Locked() As Boolean
    Get
        Locked = mblnLocked
    End Get
    Set(vblnNewValue As Boolean)
        mblnLocked = vblnNewValue
    End Set
End Property

End Class
