''' <summary>
''' COM callers create this class by this ProgId. Every property stores and returns its value with
''' no validation.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBankAccount_NET.clsBankAccount")> _
Public Class clsBankAccount
	Private Const mstr_MODULE_NAME As String = "clsBankAccount"
	
	''' <summary>
	''' These are Integer, 32-bit, whatever the mlng prefix, so the largest value is 2,147,483,647.
	''' </summary>
	Private mlngPKBankAccount As Integer
	Private mlngFKLUBank As Integer
	''' <summary>
	''' String fields start as Nothing, not an empty string; Len gives 0 for both, but calling a
	''' String method such as .Length on an unset value throws.
	''' </summary>
	Private mstrBankAccountNo As String
	Private mstrBankAccountName As String
	Private mstrBSocRollNo As String
	Private mstrBOBSAutopayNo As String
	Private mblnBlank As Boolean
	
	''' <summary>
	''' A new record holds 0 until a key is assigned.
	''' </summary>
	Property PKBankAccount() As Integer
		' *************************************************
		' Name        : PKBankAccount
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngPKBankAccount Integer
		' *************************************************
		Get
			' Assign the property value
			PKBankAccount = mlngPKBankAccount
		End Get
		
		Set(ByVal Value As Integer)
			' Assign the property value
			mlngPKBankAccount = Value
		End Set
	End Property
	
	Property FKLUBank() As Integer
		' *************************************************
		' Name        : FKLUBank
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mlngFKLUBank Integer
		' *************************************************
		Get
			' Assign the property value
			FKLUBank = mlngFKLUBank
		End Get
		
		Set(ByVal Value As Integer)
			' Assign the property value
			mlngFKLUBank = Value
		End Set
	End Property
	
	''' <summary>
	''' Held as a String, so leading zeros in an account number are kept as set.
	''' </summary>
	Property BankAccountNo() As String
		' *************************************************
		' Name        : BankAccountNo
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mstrBankAccountNo String
		' *************************************************
		Get
			' Assign the property value
			BankAccountNo = mstrBankAccountNo
		End Get
		
		Set(ByVal Value As String)
			' Assign the property value
			mstrBankAccountNo = Value
		End Set
	End Property
	
	Property BankAccountName() As String
		' *************************************************
		' Name        : BankAccountName
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mstrBankAccountName String
		' *************************************************
		Get
			' Assign the property value
			BankAccountName = mstrBankAccountName
		End Get
		
		Set(ByVal Value As String)
			' Assign the property value
			mstrBankAccountName = Value
		End Set
	End Property
	
	Property BSocRollNo() As String
		' *************************************************
		' Name        : BSocRollNo
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mstrBSocRollNo String
		' *************************************************
		Get
			' Assign the property value
			BSocRollNo = mstrBSocRollNo
		End Get
		
		Set(ByVal Value As String)
			' Assign the property value
			mstrBSocRollNo = Value
		End Set
	End Property
	
	Property BOBSAutopayNo() As String
		' *************************************************
		' Name        : BOBSAutopayNo
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mstrBOBSAutopayNo String
		' *************************************************
		Get
			' Assign the property value
			BOBSAutopayNo = mstrBOBSAutopayNo
		End Get
		
		Set(ByVal Value As String)
			' Assign the property value
			mstrBOBSAutopayNo = Value
		End Set
	End Property
	
	''' <summary>
	''' Starts as False; it is only a stored flag, and no other member here reads it.
	''' </summary>
	Property Blank() As Boolean
		' *************************************************
		' Name        : Blank
		' Description : The property is used to assign a value to the associated private variable
		'
		' Returns     ; mblnBlank Boolean
		' *************************************************
		Get
			' Assign the property value
			Blank = mblnBlank
		End Get
		
		Set(ByVal Value As Boolean)
			' Assign the property value
			mblnBlank = Value
		End Set
	End Property
	
End Class
