Imports System.Runtime.InteropServices

''' <summary>
''' The COM registration name used to create this class by name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsPortalSetting")> _
Public Class clsPortalSetting

' Class to hold the properties of a standard object, plus get and set methods

    ' The name of this module
    Private Const mstr_MODULE_NAME As String = "clsPortalSetting"
     
    ' Member Properties
    Private mlngPKPortalSetting As Long
    ''' <summary>
    ''' These fields are 64-bit Long, wider than the 32-bit Integer keys in the other data classes,
    ''' so a value that fits here may not fit there.
    ''' </summary>
    Private mlngFKAEContact As Long
    Private mlngFKCredential As Long
    ''' <summary>
    ''' Type and status are plain Long numbers. Any value is accepted, with no check against a set
    ''' of allowed values.
    ''' </summary>
    Private mlngenmPortalSettingType As Long
    Private mlngenmPortalSettingStatus As Long
     
    ' Properties - Get & Set
    ' Pk PortalSetting
    Public Property PKPortalSetting() As Long
        Get
            PKPortalSetting = mlngPKPortalSetting
        End Get
        Set(ByVal Value As Long)
            mlngPKPortalSetting = Value
        End Set
    End Property
     
    ' Fk AE Contact
    Public Property FKAEContact() As Long
        Get
            FKAEContact = mlngFKAEContact
        End Get
        Set(ByVal Value As Long)
            mlngFKAEContact = Value
        End Set
    End Property
     
    ' Fk Credential
    Public Property FKCredential() As Long
        Get
            FKCredential = mlngFKCredential
        End Get
        Set(ByVal Value As Long)
            mlngFKCredential = Value
        End Set
    End Property
     
    ' Portal Setting Type
    Public Property enmPortalSettingType() As Long
        Get
            enmPortalSettingType = mlngenmPortalSettingType
        End Get
        Set(ByVal Value As Long)
            mlngenmPortalSettingType = Value
        End Set
    End Property
     
    ' Portal Setting Status
    Public Property enmPortalSettingStatus() As Long
        Get
            enmPortalSettingStatus = mlngenmPortalSettingStatus
        End Get
        Set(ByVal Value As Long)
            mlngenmPortalSettingStatus = Value
        End Set
    End Property
     
End Class
