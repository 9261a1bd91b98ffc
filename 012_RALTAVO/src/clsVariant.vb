' Holds one record of application settings as private fields behind read/write properties: an
' integer key, an integer type, two lock flags with a user name, several file and folder paths,
' and company contact and website text. No property checks, converts or derives anything, so each
' Get returns exactly what the last Set stored. A caller fills the record by setting properties
' one at a time and reads them back the same way.
Option Strict Off
Option Explicit On
<Runtime.InteropServices.ProgId("clsVariant_NET.clsVariant")> Public Class clsVariant
	
	Private Const mstr_MODULE_NAME As String = "clsVariant"
	
	''' <summary>
	''' Integer fields start at 0 and Boolean fields at False, so a new instance reports no key, no
	''' lock and no link enabled until a caller sets them.
	''' </summary>
	Private mlngPKVariant As Integer
	Private mlngVariantType As Integer
	''' <summary>
	''' String fields start as Nothing until their property is set; Len returns 0 for Nothing, so a
	''' length test treats an unset field as empty.
	''' </summary>
	Private mstrApplicationTitle As String
	Private mblnEnableVPLink As Boolean
	Private mstrVPFileLocation As String
	''' <summary>
	''' The two lock flags are stored separately, and setting one never changes the other.
	''' </summary>
	Private mblnVPImportLocked As Boolean
	Private mblnBatchImportLocked As Boolean
	''' <summary>
	''' Setting BatchImportLocked does not touch this field, so clearing the flag leaves the last
	''' user name here until it is overwritten.
	''' </summary>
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
	
	
	
	''' <summary>
	''' This class never generates or checks the key, so keeping it unique falls to whatever code
	''' fills the record.
	''' </summary>
	Public Property PKVariant() As Integer
		Get
			
			PKVariant = mlngPKVariant
			
		End Get
		Set(ByVal Value As Integer)
			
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
	
	''' <summary>
	''' Only stores the flag; VPFileLocation keeps its value whether or not the flag is set.
	''' </summary>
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
	
	''' <summary>
	''' Paths are kept exactly as given, with no check that the file or folder exists and no
	''' separator added or trimmed.
	''' </summary>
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
	
	''' <summary>
	''' The website properties hold plain text; nothing here validates the value or opens it.
	''' </summary>
	Public Property RenewWebsite() As String
		Get
			
			RenewWebsite = mstrRenewWebsite
			
		End Get
		Set(ByVal Value As String)
			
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
