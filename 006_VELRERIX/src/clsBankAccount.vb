' Holds one bank account record: a key, a bank lookup key, an account number, a name, two further
' reference strings and a Blank flag. Each sits behind a property that simply stores and returns
' its field.
Imports System.Runtime.InteropServices

<ProgId("clsBankAccount_NET.clsBankAccount")> _
Public Class clsBankAccount
	
	'## CONSTANTS
	Const mstr_MODULE_NAME As String = "clsBankAccount"
	
	'## MEMBER VARIABLES
	Private mlngPKBankAccount As Integer
	Private mlngFKLUBank As Integer
	''' <summary>
	''' Kept as a String, which preserves leading zeros and any separators exactly as given. No
	''' format or length check is made.
	''' </summary>
	Private mstrBankAccountNo As String
	Private mstrBankAccountName As String
	Private mstrBSocRollNo As String
	Private mstrBOBSAutopayNo As String
	''' <summary>
	''' Set only by callers. The class never derives it from the other fields, so it can be True
	''' while those fields hold text.
	''' </summary>
	Private mblnBlank As Boolean
	
	'##MODULE_ID
	
	'## CLASS METHODS
	
	Public Property PKBankAccount() As Integer
		Get
			'## PKBankAccount getter
			PKBankAccount = mlngPKBankAccount
		End Get
		Set(Value As Integer)
			'## PKBankAccount setter
			mlngPKBankAccount = Value
		End Set
	End Property
	
	Public Property FKLUBank() As Integer
		Get
			'## FKLUBank getter
			FKLUBank = mlngFKLUBank
		End Get
		Set(Value As Integer)
			'## FKLUBank setter
			mlngFKLUBank = Value
		End Set
	End Property
	
	Public Property BankAccountNo() As String
		Get
			'## BankAccountNo getter
			BankAccountNo = mstrBankAccountNo
		End Get
		Set(Value As String)
			'## BankAccountNo setter
			mstrBankAccountNo = Value
		End Set
	End Property
	
	Public Property BankAccountName() As String
		Get
			'## BankAccountName getter
			BankAccountName = mstrBankAccountName
		End Get
		Set(Value As String)
			'## BankAccountName setter
			mstrBankAccountName = Value
		End Set
	End Property
	
	Public Property BSocRollNo() As String
		Get
			'## BSocRollNo getter
			BSocRollNo = mstrBSocRollNo
		End Get
		Set(Value As String)
			'## BSocRollNo setter
			mstrBSocRollNo = Value
		End Set
	End Property
	
	Public Property BOBSAutopayNo() As String
		Get
			'## BOBSAutopayNo getter
			BOBSAutopayNo = mstrBOBSAutopayNo
		End Get
		Set(Value As String)
			'## BOBSAutopayNo setter
			mstrBOBSAutopayNo = Value
		End Set
	End Property
	
	Public Property Blank() As Boolean
		Get
			'## Blank getter
			Blank = mblnBlank
		End Get
		Set(Value As Boolean)
			'## Blank setter
			mblnBlank = Value
		End Set
	End Property
End Class
