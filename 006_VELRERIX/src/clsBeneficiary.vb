' Holds one beneficiary record as plain data: keys, a bank account link, contact and address
' strings, scheme reference strings, a type, a portal status code and three flags. Every property
' reads or writes exactly one private field and does nothing else. None of the values is checked,
' trimmed or tied to another, so keeping them consistent is left to the code that fills the
' object. Unset strings return Nothing, numbers return 0 and flags return False.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsBeneficiary")> _
Public Class clsBeneficiary
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsBeneficiary"
	
	'## MEMBER VARIABLES
	Private mlngPKBeneficiary As Long
	''' <summary>
	''' This is a Long, while clsBankAccount.PKBankAccount is an Integer. Assigning this value to
	''' that property raises an overflow error for numbers outside the Integer range.
	''' </summary>
	Private mlngFKBankAccount As Long
	Private mblnPensions As Boolean
	Private mstrBeneficiary As String
	''' <summary>
	''' The four address lines and Postcode are separate strings. Nothing here joins, orders or
	''' requires them, so any line may be left as Nothing.
	''' </summary>
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	Private mstrPostcode As String
	''' <summary>
	''' The phone number and email are stored as given, without any format check.
	''' </summary>
	Private mstrPhoneNumber As String
	Private mstrEmail As String
	''' <summary>
	''' Nothing in this class or in clsBeneficiarys keeps DefaultRecord True for only one record, so
	''' several records can carry it at once.
	''' </summary>
	Private mblnDefaultRecord As Boolean
	''' <summary>
	''' The NOW-prefixed strings and NESTEmployerRef are independent: filling one group neither
	''' requires nor clears the other.
	''' </summary>
	Private mstrNOWScheme As String
	Private mstrNOWSchemeCategory As String
	Private mstrNOWPayPointCode As String
	Private mstrNOWEmployerIdentifier As String
	Private mstrNOWSchemeIndicator As String
	Private mstrNESTEmployerRef As String
	''' <summary>
	''' The type key is stored as a Long with no lookup here, so an unknown type number is kept as
	''' it is.
	''' </summary>
	Private mlngFKBeneficiaryType As Long
	''' <summary>
	''' A second Long key alongside PKBeneficiary. The class keeps the two unrelated, so setting one
	''' never changes the other.
	''' </summary>
	Private mlngWPKBeneficiary As Long
	''' <summary>
	''' A raw Long status; any number is accepted without being checked against an enumeration.
	''' </summary>
	Private mlngenmPortalRowStatus As Long
	''' <summary>
	''' Setting Locked does not block the other setters; every property stays writable whatever its
	''' value.
	''' </summary>
	Private mblnLocked As Boolean
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public Property PKBeneficiary() As Long
		Get
			'## PKBeneficiary getter
			PKBeneficiary = mlngPKBeneficiary
		End Get
		Set(Value As Long)
			'## PKBeneficiary setter
			mlngPKBeneficiary = Value
		End Set
	End Property
	
	Public Property FKBankAccount() As Long
		Get
			'## FKBankAccount getter
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(Value As Long)
			'## FKBankAccount setter
			mlngFKBankAccount = Value
		End Set
	End Property
	
	Public Property Pensions() As Boolean
		Get
			'## Pensions getter
			Pensions = mblnPensions
		End Get
		Set(Value As Boolean)
			'## Pensions setter
			mblnPensions = Value
		End Set
	End Property
	
	Public Property Beneficiary() As String
		Get
			'## Beneficiary getter
			Beneficiary = mstrBeneficiary
		End Get
		Set(Value As String)
			'## Beneficiary setter
			mstrBeneficiary = Value
		End Set
	End Property
	
	Public Property Address1() As String
		Get
			'## Address1 getter
			Address1 = mstrAddress1
		End Get
		Set(Value As String)
			'## Address1 setter
			mstrAddress1 = Value
		End Set
	End Property
	
	Public Property Address2() As String
		Get
			'## Address2 getter
			Address2 = mstrAddress2
		End Get
		Set(Value As String)
			'## Address2 setter
			mstrAddress2 = Value
		End Set
	End Property
	
	Public Property Address3() As String
		Get
			'## Address3 getter
			Address3 = mstrAddress3
		End Get
		Set(Value As String)
			'## Address3 setter
			mstrAddress3 = Value
		End Set
	End Property
	
	Public Property Address4() As String
		Get
			'## Address4 getter
			Address4 = mstrAddress4
		End Get
		Set(Value As String)
			'## Address4 setter
			mstrAddress4 = Value
		End Set
	End Property
	
	Public Property Postcode() As String
		Get
			'## Postcode getter
			Postcode = mstrPostcode
		End Get
		Set(Value As String)
			'## Postcode setter
			mstrPostcode = Value
		End Set
	End Property
	
	Public Property PhoneNumber() As String
		Get
			'## PhoneNumber getter
			PhoneNumber = mstrPhoneNumber
		End Get
		Set(Value As String)
			'## PhoneNumber setter
			mstrPhoneNumber = Value
		End Set
	End Property
	
	Public Property Email() As String
		Get
			'## Email getter
			Email = mstrEmail
		End Get
		Set(Value As String)
			'## Email setter
			mstrEmail = Value
		End Set
	End Property
	
	Public Property DefaultRecord() As Boolean
		Get
			'## DefaultRecord getter
			DefaultRecord = mblnDefaultRecord
		End Get
		Set(Value As Boolean)
			'## DefaultRecord setter
			mblnDefaultRecord = Value
		End Set
	End Property
	
	Public Property NOWScheme() As String
		Get
			'## NOWScheme getter
			NOWScheme = mstrNOWScheme
		End Get
		Set(Value As String)
			'## NOWScheme setter
			mstrNOWScheme = Value
		End Set
	End Property
	
	Public Property NOWSchemeCategory() As String
		Get
			'## NOWSchemeCategory getter
			NOWSchemeCategory = mstrNOWSchemeCategory
		End Get
		Set(Value As String)
			'## NOWSchemeCategory setter
			mstrNOWSchemeCategory = Value
		End Set
	End Property
	
	Public Property NOWPayPointCode() As String
		Get
			'## NOWPayPointCode getter
			NOWPayPointCode = mstrNOWPayPointCode
		End Get
		Set(Value As String)
			'## NOWPayPointCode setter
			mstrNOWPayPointCode = Value
		End Set
	End Property
	
	Public Property NOWEmployerIdentifier() As String
		Get
			'## NOWEmployerIdentifier getter
			NOWEmployerIdentifier = mstrNOWEmployerIdentifier
		End Get
		Set(Value As String)
			'## NOWEmployerIdentifier setter
			mstrNOWEmployerIdentifier = Value
		End Set
	End Property
	
	Public Property NOWSchemeIndicator() As String
		Get
			'## NOWSchemeIndicator getter
			NOWSchemeIndicator = mstrNOWSchemeIndicator
		End Get
		Set(Value As String)
			'## NOWSchemeIndicator setter
			mstrNOWSchemeIndicator = Value
		End Set
	End Property
	
	Public Property NESTEmployerRef() As String
		Get
			'## NESTEmployerRef getter
			NESTEmployerRef = mstrNESTEmployerRef
		End Get
		Set(Value As String)
			'## NESTEmployerRef setter
			mstrNESTEmployerRef = Value
		End Set
	End Property
	
	Public Property FKBeneficiaryType() As Long
		Get
			'## FKBeneficiaryType getter
			FKBeneficiaryType = mlngFKBeneficiaryType
		End Get
		Set(Value As Long)
			'## FKBeneficiaryType setter
			mlngFKBeneficiaryType = Value
		End Set
	End Property
	
	Public Property WPKBeneficiary() As Long
		Get
			'## WPKBeneficiary getter
			WPKBeneficiary = mlngWPKBeneficiary
		End Get
		Set(Value As Long)
			'## WPKBeneficiary setter
			mlngWPKBeneficiary = Value
		End Set
	End Property
	
	Public Property enmPortalRowStatus() As Long
		Get
			'## enmPortalRowStatus getter
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(Value As Long)
			'## enmPortalRowStatus setter
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	
	Public Property Locked() As Boolean
		Get
			'## Locked getter
			Locked = mblnLocked
		End Get
		Set(Value As Boolean)
			'## Locked setter
			mblnLocked = Value
		End Set
	End Property
	
End Class
