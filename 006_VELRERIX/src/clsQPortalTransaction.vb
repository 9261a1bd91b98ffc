Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
''' <summary>
''' One result of a portal call: the method used, its status and token, and any error code and
''' message.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsQPortalTransaction")> Public Class clsQPortalTransaction

	Private Const mstr_MODULE_NAME As String = "clsQPortalTransaction"

	''' <summary>
	''' Long fields are 64-bit and 0 until set. String fields stay Nothing until set, so test for
	''' Nothing as well as empty.
	''' </summary>
	Private mlngPKQPortalTransaction As Long
	Private mlngenmWebAPIMethod As Long
	Private mstrStatus As String
	Private mstrToken As String
	Private mstrErrorCode As String
	Private mstrErrorMessage As String
	Private mlngenmTransactionLocation As Long

	Public Property PKQPortalTransaction() As Long
		Get
			'*********************************************************************************************
			'* Property:     PKQPortalTransaction (Long) (read/write)
			'* Description:  Primary key
			'*********************************************************************************************
			PKQPortalTransaction = mlngPKQPortalTransaction
		End Get
		Set(ByVal lngValue As Long)
			mlngPKQPortalTransaction = lngValue
		End Set
	End Property

	Public Property enmWebAPIMethod() As Long
		Get
			'*********************************************************************************************
			'* Property:     enmWebAPIMethod (Long) (read/write)
			'* Description:  - see tblQPortalTransaction.strValidValues for valid values
			'*********************************************************************************************
			enmWebAPIMethod = mlngenmWebAPIMethod
		End Get
		Set(ByVal lngValue As Long)
			mlngenmWebAPIMethod = lngValue
		End Set
	End Property

	''' <summary>
	''' Status is free text. No check limits it to known values.
	''' </summary>
	Public Property Status() As String
		Get
			'*********************************************************************************************
			'* Property:     Status (String) (read/write)
			'* Description:  Status
			'*********************************************************************************************
			Status = mstrStatus
		End Get
		Set(ByVal lngValue As String)
			mstrStatus = lngValue
		End Set
	End Property

	Public Property Token() As String
		Get
			'*********************************************************************************************
			'* Property:     Token (String) (read/write)
			'* Description:  Token
			'*********************************************************************************************
			Token = mstrToken
		End Get
		Set(ByVal lngValue As String)
			mstrToken = lngValue
		End Set
	End Property

	''' <summary>
	''' ErrorCode is a String, so codes compare as text, and "01" and "1" do not match.
	''' </summary>
	Public Property ErrorCode() As String
		Get
			'*********************************************************************************************
			'* Property:     ErrorCode (String) (read/write)
			'* Description:  ErrorCode
			'*********************************************************************************************
			ErrorCode = mstrErrorCode
		End Get
		Set(ByVal lngValue As String)
			mstrErrorCode = lngValue
		End Set
	End Property

	''' <summary>
	''' ErrorMessage is only stored. Nothing in this class ties it to ErrorCode or clears it when
	''' Status changes.
	''' </summary>
	Public Property ErrorMessage() As String
		Get
			'*********************************************************************************************
			'* Property:     ErrorMessage (String) (read/write)
			'* Description:  ErrorMessage
			'*********************************************************************************************
			ErrorMessage = mstrErrorMessage
		End Get
		Set(ByVal lngValue As String)
			mstrErrorMessage = lngValue
		End Set
	End Property

	''' <summary>
	''' The value is only stored here, and nothing in this class reads it.
	''' </summary>
	Public Property enmTransactionLocation() As Long
		Get
			'*********************************************************************************************
			'* Property:     enmTransactionLocation (Long) (read/write)
			'* Description:  - see tblQPortalTransaction.strValidValues for valid values
			'*               - Keep track of whether we are updating Previous Employment/new employee
			'*               - this is to know where we need to start when carrying out a retrieve
			'*********************************************************************************************
			enmTransactionLocation = mlngenmTransactionLocation
		End Get
		Set(ByVal lngValue As Long)
			mlngenmTransactionLocation = lngValue
		End Set
	End Property

End Class
