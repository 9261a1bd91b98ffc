' Holds one beneficiary type as a Long PKBeneficiaryType and a string BeneficiaryType, behind
' plain get/set properties with no checks; clsBeneficiaryTypes creates these and stores them.
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsBeneficiaryType")> Public Class clsBeneficiaryType
	
	'local variable(s) to hold property value(s)
	Private mlngPKBeneficiaryType As Long 'local copy
	''' <summary>
	''' Stays Nothing until the setter runs, because nothing else assigns it.
	''' </summary>
	Private mstrBeneficiaryType As String 'local copy
	
	Private Const mstr_MODULE_NAME As String = "clsBeneficiaryType"
	
	Public Property PKBeneficiaryType() As Long
		Get
			PKBeneficiaryType = mlngPKBeneficiaryType
		End Get
		Set(ByVal Value As Long)
			mlngPKBeneficiaryType = Value
		End Set
	End Property
	
	
	Public Property BeneficiaryType() As String
		Get
			BeneficiaryType = mstrBeneficiaryType
		End Get
		Set(ByVal Value As String)
			mstrBeneficiaryType = Value
		End Set
	End Property
End Class
