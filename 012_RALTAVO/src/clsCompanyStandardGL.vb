' Holds one CompanyStandardGL row as Long keys: the row's own key, the owning company's key, and
' one key per posting category, split into an FKBS_ group and an FKPL_ group. Every property reads
' or writes its own private field with no validation and no cross-field rule, so zero, negative or
' repeated keys are kept exactly as assigned. clsCompanyStandardGLs.Add creates an instance with
' every key at 0 and files it in its Collection, and the caller then fills the properties. Nothing
' here loads or saves the row.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' The ProgId registers this class for COM under the clsTempHolMaint_NET prefix rather than one
''' matching the class name, so a COM client must pass that exact string to create it.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyStandardGL")> Public Class clsCompanyStandardGL
	'
	' *** CLASS clsCompanyStandardGL
	' *** MODULE clsCompanyStandardGL
	' *** Description:
	' ***  This is a data class for the CompanyStandardGL table
	'

	Private Const mstr_MODULE_NAME As String = "clsCompanyStandardGL"

	' Table field member variables
	Private mlngPKCompanyStandardGL As Long
	''' <summary>
	''' Long is 64-bit here, while clsCompanyMonth and the other data classes hold FKCompany as
	''' 32-bit Integer; copying a value above 2,147,483,647 from this field into one of those raises
	''' an OverflowException.
	''' </summary>
	Private mlngFKCompany As Long
	''' <summary>
	''' The FKBS_ keys run from here to FKBS_LoanDeductions, then the FKPL_ keys follow; the ShPP
	''' keys of both groups are declared last, after FKPLSalarayExchange, not beside the other
	''' Recovery and Compensation pairs.
	''' </summary>
	Private mlngFKBS_TaxPaid As Long
	Private mlngFKBS_NetEmployeeNI As Long
	Private mlngFKBS_NetEmployerNI As Long
	Private mlngFKBS_EmployeePension As Long
	Private mlngFKBS_EmployerPension As Long
	Private mlngFKBS_StudentLoan As Long
	Private mlngFKBS_NetPay As Long
	''' <summary>
	''' SMP, SAP, SPP, ASP and ShPP each have a Recovery and a Compensation key, but SSP has only a
	''' Recovery key in either group.
	''' </summary>
	Private mlngFKBS_SSPRecovery As Long
	Private mlngFKBS_SMPRecovery As Long
	Private mlngFKBS_SMPCompensation As Long
	Private mlngFKBS_SAPRecovery As Long
	Private mlngFKBS_SAPCompensation As Long
	Private mlngFKBS_SPPRecovery As Long
	Private mlngFKBS_SPPCompensation As Long
	Private mlngFKBS_ASPRecovery As Long
	Private mlngFKBS_ASPCompensation As Long
	Private mlngFKBS_AEODeductions As Long
	Private mlngFKBS_LoanDeductions As Long
	''' <summary>
	''' Only the FKPL_ group has the Paid keys and BasicPay, TotalGrossPay and AEOAdminCharges;
	''' EmployerPension and NetEmployerNI are the only categories that appear in both groups.
	''' </summary>
	Private mlngFKPL_BasicPay As Long
	Private mlngFKPL_TotalGrossPay As Long
	Private mlngFKPL_EmployerPension As Long
	Private mlngFKPL_NetEmployerNI As Long
	Private mlngFKPL_AEOAdminCharges As Long
	Private mlngFKPL_SSPPaid As Long
	Private mlngFKPL_SMPPaid As Long
	Private mlngFKPL_SAPPaid As Long
	Private mlngFKPL_SPPPaid As Long
	Private mlngFKPL_ASPPaid As Long
	Private mlngFKPL_SSPRecovery As Long
	Private mlngFKPL_SMPRecovery As Long
	Private mlngFKPL_SMPCompensation As Long
	Private mlngFKPL_SAPRecovery As Long
	Private mlngFKPL_SAPCompensation As Long
	Private mlngFKPL_SPPRecovery As Long
	Private mlngFKPL_SPPCompensation As Long
	Private mlngFKPL_ASPRecovery As Long
	Private mlngFKPL_ASPCompensation As Long
	''' <summary>
	''' This field and its property lack the underscore after FKPL that every other FKPL_ key has,
	''' so matching names by the FKPL_ prefix will not find it.
	''' </summary>
	Private mlngFKPLSalarayExchange As Long
	Private mlngFKBS_ShPPRecovery As Long
	Private mlngFKBS_ShPPCompensation As Long
	Private mlngFKPL_ShPPRecovery As Long
	Private mlngFKPL_ShPPCompensation As Long
	Private mlngFKPL_ShPPPaid As Long

	' ****************************************************************
	' Table field property definitions, note the following
	' (1) they are all read write
	'

	Public Property PKCompanyStandardGL() As Long
		Get
			' The Get returns by assigning to the property name; the result is the field as last
			' set, or 0 if it was never set.
			PKCompanyStandardGL = mlngPKCompanyStandardGL
		End Get
		Set
			' The Set stores the value unchanged; a duplicate or zero key is accepted, because
			' nothing here checks keys against another row.
			mlngPKCompanyStandardGL = value
		End Set
	End Property

	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set
			mlngFKCompany = value
		End Set
	End Property

	Public Property FKBS_TaxPaid() As Long
		Get
			' Each property reads back exactly the Long last written to its own field; none
			' derives its value from another, so setting an FKBS_ key never changes the matching
			' FKPL_ key.
			FKBS_TaxPaid = mlngFKBS_TaxPaid
		End Get
		Set
			mlngFKBS_TaxPaid = value
		End Set
	End Property

	Public Property FKBS_NetEmployeeNI() As Long
		Get
			FKBS_NetEmployeeNI = mlngFKBS_NetEmployeeNI
		End Get
		Set
			mlngFKBS_NetEmployeeNI = value
		End Set
	End Property

	Public Property FKBS_NetEmployerNI() As Long
		Get
			FKBS_NetEmployerNI = mlngFKBS_NetEmployerNI
		End Get
		Set
			mlngFKBS_NetEmployerNI = value
		End Set
	End Property

	Public Property FKBS_EmployeePension() As Long
		Get
			FKBS_EmployeePension = mlngFKBS_EmployeePension
		End Get
		Set
			mlngFKBS_EmployeePension = value
		End Set
	End Property

	Public Property FKBS_EmployerPension() As Long
		Get
			FKBS_EmployerPension = mlngFKBS_EmployerPension
		End Get
		Set
			mlngFKBS_EmployerPension = value
		End Set
	End Property

	Public Property FKBS_StudentLoan() As Long
		Get
			FKBS_StudentLoan = mlngFKBS_StudentLoan
		End Get
		Set
			mlngFKBS_StudentLoan = value
		End Set
	End Property

	Public Property FKBS_NetPay() As Long
		Get
			FKBS_NetPay = mlngFKBS_NetPay
		End Get
		Set
			mlngFKBS_NetPay = value
		End Set
	End Property

	''' <summary>
	''' Reading and writing FKBS_SSPRecovery touches only this one field; there is no
	''' FKBS_SSPCompensation to keep in step with it.
	''' </summary>
	Public Property FKBS_SSPRecovery() As Long
		Get
			FKBS_SSPRecovery = mlngFKBS_SSPRecovery
		End Get
		Set
			mlngFKBS_SSPRecovery = value
		End Set
	End Property

	Public Property FKBS_SMPRecovery() As Long
		Get
			FKBS_SMPRecovery = mlngFKBS_SMPRecovery
		End Get
		Set
			mlngFKBS_SMPRecovery = value
		End Set
	End Property

	Public Property FKBS_SMPCompensation() As Long
		Get
			FKBS_SMPCompensation = mlngFKBS_SMPCompensation
		End Get
		Set
			mlngFKBS_SMPCompensation = value
		End Set
	End Property

	Public Property FKBS_SAPRecovery() As Long
		Get
			FKBS_SAPRecovery = mlngFKBS_SAPRecovery
		End Get
		Set
			mlngFKBS_SAPRecovery = value
		End Set
	End Property

	Public Property FKBS_SAPCompensation() As Long
		Get
			FKBS_SAPCompensation = mlngFKBS_SAPCompensation
		End Get
		Set
			mlngFKBS_SAPCompensation = value
		End Set
	End Property

	Public Property FKBS_SPPRecovery() As Long
		Get
			FKBS_SPPRecovery = mlngFKBS_SPPRecovery
		End Get
		Set
			mlngFKBS_SPPRecovery = value
		End Set
	End Property

	Public Property FKBS_SPPCompensation() As Long
		Get
			FKBS_SPPCompensation = mlngFKBS_SPPCompensation
		End Get
		Set
			mlngFKBS_SPPCompensation = value
		End Set
	End Property

	Public Property FKBS_ASPRecovery() As Long
		Get
			FKBS_ASPRecovery = mlngFKBS_ASPRecovery
		End Get
		Set
			mlngFKBS_ASPRecovery = value
		End Set
	End Property

	Public Property FKBS_ASPCompensation() As Long
		Get
			FKBS_ASPCompensation = mlngFKBS_ASPCompensation
		End Get
		Set
			mlngFKBS_ASPCompensation = value
		End Set
	End Property

	Public Property FKBS_AEODeductions() As Long
		Get
			FKBS_AEODeductions = mlngFKBS_AEODeductions
		End Get
		Set
			mlngFKBS_AEODeductions = value
		End Set
	End Property

	Public Property FKBS_LoanDeductions() As Long
		Get
			FKBS_LoanDeductions = mlngFKBS_LoanDeductions
		End Get
		Set
			mlngFKBS_LoanDeductions = value
		End Set
	End Property

	Public Property FKPL_BasicPay() As Long
		Get
			FKPL_BasicPay = mlngFKPL_BasicPay
		End Get
		Set
			' With Option Strict Off, assigning an Integer, a numeric String or a Double converts
			' implicitly: "12" becomes 12, 12.5 rounds to 12 and 13.5 to 14, while a non-numeric
			' String raises InvalidCastException at the assignment.
			mlngFKPL_BasicPay = value
		End Set
	End Property

	Public Property FKPL_TotalGrossPay() As Long
		Get
			FKPL_TotalGrossPay = mlngFKPL_TotalGrossPay
		End Get
		Set
			mlngFKPL_TotalGrossPay = value
		End Set
	End Property

	Public Property FKPL_EmployerPension() As Long
		Get
			FKPL_EmployerPension = mlngFKPL_EmployerPension
		End Get
		Set
			mlngFKPL_EmployerPension = value
		End Set
	End Property

	Public Property FKPL_NetEmployerNI() As Long
		Get
			FKPL_NetEmployerNI = mlngFKPL_NetEmployerNI
		End Get
		Set
			mlngFKPL_NetEmployerNI = value
		End Set
	End Property

	Public Property FKPL_AEOAdminCharges() As Long
		Get
			FKPL_AEOAdminCharges = mlngFKPL_AEOAdminCharges
		End Get
		Set
			mlngFKPL_AEOAdminCharges = value
		End Set
	End Property

	Public Property FKPL_SSPPaid() As Long
		Get
			FKPL_SSPPaid = mlngFKPL_SSPPaid
		End Get
		Set
			mlngFKPL_SSPPaid = value
		End Set
	End Property

	Public Property FKPL_SMPPaid() As Long
		Get
			FKPL_SMPPaid = mlngFKPL_SMPPaid
		End Get
		Set
			mlngFKPL_SMPPaid = value
		End Set
	End Property

	Public Property FKPL_SAPPaid() As Long
		Get
			FKPL_SAPPaid = mlngFKPL_SAPPaid
		End Get
		Set
			mlngFKPL_SAPPaid = value
		End Set
	End Property

	Public Property FKPL_SPPPaid() As Long
		Get
			FKPL_SPPPaid = mlngFKPL_SPPPaid
		End Get
		Set
			mlngFKPL_SPPPaid = value
		End Set
	End Property

	Public Property FKPL_ASPPaid() As Long
		Get
			FKPL_ASPPaid = mlngFKPL_ASPPaid
		End Get
		Set
			mlngFKPL_ASPPaid = value
		End Set
	End Property

	''' <summary>
	''' FKPL_SSPRecovery mirrors FKBS_SSPRecovery, and like it has no Compensation partner.
	''' </summary>
	Public Property FKPL_SSPRecovery() As Long
		Get
			FKPL_SSPRecovery = mlngFKPL_SSPRecovery
		End Get
		Set
			mlngFKPL_SSPRecovery = value
		End Set
	End Property

	Public Property FKPL_SMPRecovery() As Long
		Get
			FKPL_SMPRecovery = mlngFKPL_SMPRecovery
		End Get
		Set
			mlngFKPL_SMPRecovery = value
		End Set
	End Property

	Public Property FKPL_SMPCompensation() As Long
		Get
			FKPL_SMPCompensation = mlngFKPL_SMPCompensation
		End Get
		Set
			mlngFKPL_SMPCompensation = value
		End Set
	End Property

	Public Property FKPL_SAPRecovery() As Long
		Get
			FKPL_SAPRecovery = mlngFKPL_SAPRecovery
		End Get
		Set
			mlngFKPL_SAPRecovery = value
		End Set
	End Property

	Public Property FKPL_SAPCompensation() As Long
		Get
			FKPL_SAPCompensation = mlngFKPL_SAPCompensation
		End Get
		Set
			mlngFKPL_SAPCompensation = value
		End Set
	End Property

	Public Property FKPL_SPPRecovery() As Long
		Get
			FKPL_SPPRecovery = mlngFKPL_SPPRecovery
		End Get
		Set
			mlngFKPL_SPPRecovery = value
		End Set
	End Property

	Public Property FKPL_SPPCompensation() As Long
		Get
			FKPL_SPPCompensation = mlngFKPL_SPPCompensation
		End Get
		Set
			mlngFKPL_SPPCompensation = value
		End Set
	End Property

	Public Property FKPL_ASPRecovery() As Long
		Get
			FKPL_ASPRecovery = mlngFKPL_ASPRecovery
		End Get
		Set
			mlngFKPL_ASPRecovery = value
		End Set
	End Property

	Public Property FKPL_ASPCompensation() As Long
		Get
			FKPL_ASPCompensation = mlngFKPL_ASPCompensation
		End Get
		Set
			mlngFKPL_ASPCompensation = value
		End Set
	End Property

	Public Property FKPLSalarayExchange() As Long
		Get
			' The Get and Set both use the same spelling as the field, so renaming one of them
			' means renaming the property, the field and every caller together.
			FKPLSalarayExchange = mlngFKPLSalarayExchange
		End Get
		Set
			mlngFKPLSalarayExchange = value
		End Set
	End Property

	''' <summary>
	''' The two FKBS_ ShPP keys are the last FKBS_ fields declared, after every FKPL_ key except the
	''' FKPL_ ShPP ones.
	''' </summary>
	Public Property FKBS_ShPPRecovery() As Long
		Get
			FKBS_ShPPRecovery = mlngFKBS_ShPPRecovery
		End Get
		Set
			mlngFKBS_ShPPRecovery = value
		End Set
	End Property

	Public Property FKBS_ShPPCompensation() As Long
		Get
			FKBS_ShPPCompensation = mlngFKBS_ShPPCompensation
		End Get
		Set
			mlngFKBS_ShPPCompensation = value
		End Set
	End Property

	Public Property FKPL_ShPPRecovery() As Long
		Get
			FKPL_ShPPRecovery = mlngFKPL_ShPPRecovery
		End Get
		Set
			mlngFKPL_ShPPRecovery = value
		End Set
	End Property

	Public Property FKPL_ShPPCompensation() As Long
		Get
			FKPL_ShPPCompensation = mlngFKPL_ShPPCompensation
		End Get
		Set
			mlngFKPL_ShPPCompensation = value
		End Set
	End Property

	''' <summary>
	''' FKPL_ShPPPaid has no FKBS_ counterpart, in the same way as the other Paid keys.
	''' </summary>
	Public Property FKPL_ShPPPaid() As Long
		Get
			FKPL_ShPPPaid = mlngFKPL_ShPPPaid
		End Get
		Set
			mlngFKPL_ShPPPaid = value
		End Set
	End Property
End Class
