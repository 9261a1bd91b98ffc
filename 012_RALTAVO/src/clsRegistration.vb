''' <summary>
''' Holds one registration record: a numeric key, a name and a company, four PIN group strings and a
''' licence expiry date. Each property is a plain get and set over its own private field. The
''' strings start as Nothing, the key starts at 0, and the expiry date starts at Date's minimum
''' value until it is set.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsRegistration_NET.clsRegistration")> Public Class clsRegistration

  Const mstr_MODULE_NAME As String = "clsRegistration"

  '***********************************************************************************
  'Declare Variables for Registration Object
  '***********************************************************************************

  Private mlngPKRegistration As Integer
  Private mstrRegistrationName As String
  Private mstrRegistrationCompany As String
  Private mstrRegistrationPINGroup1 As String
  Private mstrRegistrationPINGroup2 As String
  Private mstrRegistrationPINGroup3 As String
  Private mstrRegistrationPINGroup4 As String
  ''' <summary>
  ''' Unset, this holds Date's default value, which is earlier than any real expiry date.
  ''' </summary>
  Private mdtmLicenseExpiryDate As Date
  '***********************************************************************************
  'Read/Write properties for Registration Object
  '***********************************************************************************

  Public Property PKRegistration() As Integer
    Get
      PKRegistration = mlngPKRegistration
    End Get
    Set(ByVal Value As Integer)
      ' No range check is made here, so any integer is stored as given.
      mlngPKRegistration = Value
    End Set
  End Property


  Public Property RegistrationName() As String
    Get
      RegistrationName = mstrRegistrationName
    End Get
    Set(Value As String)
      mstrRegistrationName = Value
    End Set
  End Property


  Public Property RegistrationCompany() As String
    Get
      RegistrationCompany = mstrRegistrationCompany
    End Get
    Set(Value As String)
      mstrRegistrationCompany = Value
    End Set
  End Property


  Public Property RegistrationPINGroup1() As String
    Get
      RegistrationPINGroup1 = mstrRegistrationPINGroup1
    End Get
    Set(Value As String)
      mstrRegistrationPINGroup1 = Value
    End Set
  End Property


  Public Property RegistrationPINGroup2() As String
    Get
      RegistrationPINGroup2 = mstrRegistrationPINGroup2
    End Get
    Set(Value As String)
      mstrRegistrationPINGroup2 = Value
    End Set
  End Property


  Public Property RegistrationPINGroup3() As String
    Get
      RegistrationPINGroup3 = mstrRegistrationPINGroup3
    End Get
    Set(Value As String)
      mstrRegistrationPINGroup3 = Value
    End Set
  End Property


  Public Property RegistrationPINGroup4() As String
    Get
      RegistrationPINGroup4 = mstrRegistrationPINGroup4
    End Get
    Set(Value As String)
      mstrRegistrationPINGroup4 = Value
    End Set
  End Property


  Public Property LicenseExpiryDate() As Date
    Get
      LicenseExpiryDate = mdtmLicenseExpiryDate
    End Get
    Set(ByVal Value As Date)
      ' The date is stored exactly as passed, including any time part.
      mdtmLicenseExpiryDate = Value
    End Set
  End Property

End Class
