' Holds one set of configuration values as separate private fields, each exposed through a
' read/write property that stores and returns the value unchanged, with no validation or side
' effects. clsVariants.Add creates an instance with every field at its default and keeps it in its
' collection, so callers fill in the properties afterwards on the returned object. Nothing here
' loads or saves the values.
Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId attribute registers the class for COM clients under that name, so late-bound callers
''' can create it by the string rather than by the .NET type.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsVariant_NET.clsVariant")> Public Class clsVariant
    '---------------------------------------------------------------------------------------
    ' Module    : clsVariant
    ' DateTime  : 2009
    ' Purpose   : Holds the variant (configuration) data
    '---------------------------------------------------------------------------------------

    Private Const mstr_MODULE_NAME As String = "clsVariant"

    ''' <summary>
    ''' Integer fields start at 0 and Boolean fields at False until set, so a fresh object from
    ''' clsVariants.Add reports a key of 0 and both lock flags off.
    ''' </summary>
    Private mlngPKVariant As Integer
    Private mlngVariantType As Integer
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string; concatenating them with &amp;
    ''' still works, but calling a string method on an unset value fails.
    ''' </summary>
    Private mstrApplicationTitle As String
    Private mblnEnableVPLink As Boolean
    Private mstrVPFileLocation As String
    Private mblnVPImportLocked As Boolean
    ''' <summary>
    ''' The lock flags and BatchLockedUser are stored separately; setting BatchImportLocked neither
    ''' fills nor clears BatchLockedUser, so any pairing between them is up to the callers.
    ''' </summary>
    Private mblnBatchImportLocked As Boolean
    Private mstrBatchLockedUser As String
    Private mstrBatchPath As String
    Private mstrImportFilePath As String
    Private mstrPaySSFilePath As String
    Private mstrCSVEmployeeImportPath As String
    Private mstrCSVCompanyExportPath As String
    Private mstrCompanyName As String
    Private mstrTelephoneNumber As String
    Private mstrRenewWebsite As String
    Private mstrOrderFormWebsite As String
    Private mstrBulletinWebsite As String

    Public Property PKVariant() As Integer
        Get
            ' Assigning to the property name sets the getter's return value, the same as Return
            ' mlngPKVariant; every getter in the class uses this form.
            PKVariant = mlngPKVariant
        End Get
        Set(ByVal Value As Integer)
            ' When the calling code compiles with Option Strict Off it may pass a String or Double
            ' here, converted on the call: "12" is stored as 12, 2.5 rounds to 2 by banker's
            ' rounding, and non-numeric text raises InvalidCastException before the setter runs.
            mlngPKVariant = Value
        End Set
    End Property

    Public Property VariantType() As Integer
        Get
            VariantType = mlngVariantType
        End Get
        Set(ByVal Value As Integer)
            mlngVariantType = Value
        End Set
    End Property

    Public Property ApplicationTitle() As String
        Get
            ApplicationTitle = mstrApplicationTitle
        End Get
        Set(ByVal Value As String)
            mstrApplicationTitle = Value
        End Set
    End Property

    Public Property EnableVPLink() As Boolean
        Get
            EnableVPLink = mblnEnableVPLink
        End Get
        Set(ByVal Value As Boolean)
            mblnEnableVPLink = Value
        End Set
    End Property

    Public Property VPFileLocation() As String
        Get
            VPFileLocation = mstrVPFileLocation
        End Get
        Set(ByVal Value As String)
            mstrVPFileLocation = Value
        End Set
    End Property

    Public Property VPImportLocked() As Boolean
        Get
            VPImportLocked = mblnVPImportLocked
        End Get
        Set(ByVal Value As Boolean)
            mblnVPImportLocked = Value
        End Set
    End Property

    Public Property BatchImportLocked() As Boolean
        Get
            BatchImportLocked = mblnBatchImportLocked
        End Get
        Set(ByVal Value As Boolean)
            mblnBatchImportLocked = Value
        End Set
    End Property

    Public Property BatchLockedUser() As String
        Get
            BatchLockedUser = mstrBatchLockedUser
        End Get
        Set(ByVal Value As String)
            mstrBatchLockedUser = Value
        End Set
    End Property

    Public Property BatchPath() As String
        Get
            BatchPath = mstrBatchPath
        End Get
        Set(ByVal Value As String)
            mstrBatchPath = Value
        End Set
    End Property

    Public Property ImportFilePath() As String
        Get
            ImportFilePath = mstrImportFilePath
        End Get
        Set(ByVal Value As String)
            mstrImportFilePath = Value
        End Set
    End Property

    Public Property PaySSFilePath() As String
        Get
            PaySSFilePath = mstrPaySSFilePath
        End Get
        Set(ByVal Value As String)
            mstrPaySSFilePath = Value
        End Set
    End Property

    Public Property CSVEmployeeImportPath() As String
        Get
            CSVEmployeeImportPath = mstrCSVEmployeeImportPath
        End Get
        Set(ByVal Value As String)
            mstrCSVEmployeeImportPath = Value
        End Set
    End Property

    Public Property CSVCompanyExportPath() As String
        Get
            CSVCompanyExportPath = mstrCSVCompanyExportPath
        End Get
        Set(ByVal Value As String)
            mstrCSVCompanyExportPath = Value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            CompanyName = mstrCompanyName
        End Get
        Set(ByVal Value As String)
            mstrCompanyName = Value
        End Set
    End Property

    Public Property TelephoneNumber() As String
        Get
            TelephoneNumber = mstrTelephoneNumber
        End Get
        Set(ByVal Value As String)
            mstrTelephoneNumber = Value
        End Set
    End Property

    Public Property RenewWebsite() As String
        Get
            RenewWebsite = mstrRenewWebsite
        End Get
        Set(ByVal Value As String)
            ' The website and path properties are plain strings; no separator, scheme or trailing
            ' slash is added or removed.
            mstrRenewWebsite = Value
        End Set
    End Property

    Public Property OrderFormWebsite() As String
        Get
            OrderFormWebsite = mstrOrderFormWebsite
        End Get
        Set(ByVal Value As String)
            mstrOrderFormWebsite = Value
        End Set
    End Property

    Public Property BulletinWebsite() As String
        Get
            BulletinWebsite = mstrBulletinWebsite
        End Get
        Set(ByVal Value As String)
            mstrBulletinWebsite = Value
        End Set
    End Property

End Class
