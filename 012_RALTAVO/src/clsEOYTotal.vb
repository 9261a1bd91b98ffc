' Stores figures in private fields, each exposed through a read/write property that stores and
' returns its value unchanged. No member computes one field from another or checks input, so calls
' can come in any order, and a new instance holds 0, False or Nothing in every field until
' assigned. Option Strict Off lets callers assign values of other types, which are converted at
' runtime. A string that cannot be converted to the property's type throws InvalidCastException.
Option Strict Off
Option Explicit On
''' <summary>
''' One company's totals for one month. This is a plain holder whose setters accept any value, so
''' callers must check the month range and the sign of amounts.
''' </summary>
Public Class clsEOYTotal
	
	Private Const mstr_MODULE_NAME As String = "clsEOYTotal"
	
	'Private
	Private mlngPKEOYTotal As Long
	''' <summary>
	''' FKCompany and PKEOYTotal above are 64-bit Long keys that read 0 until set, so a 0 on its own
	''' cannot tell an unassigned key from one set to 0.
	''' </summary>
	Private mlngFKCompany As Long
	''' <summary>
	''' Any Long is kept here, including 0, which is also the value before it is set.
	''' </summary>
	Private mlngMonthNumber As Long
	''' <summary>
	''' All money fields are Double. Sum them and round to pence before comparing, because binary
	''' fractions such as 0.1 are not held exactly.
	''' </summary>
	Private mdblTaxFunding As Double
	''' <summary>
	''' SAPSMPSPPSSPFunding is a single figure kept apart from the per-type Recovery and NIComp
	''' fields below, and nothing here keeps it equal to their sum.
	''' </summary>
	Private mdblSAPSMPSPPSSPFunding As Double
	Private mdblTaxCreditFunding As Double
	Private mdblIncentive As Double
	Private mdblCISDeductions As Double
	Private mdblSubContractorPayments As Double
	''' <summary>
	''' IRPayments and CalculatedIRReturns are independent fields, so any difference between them is
	''' only what callers put there.
	''' </summary>
	Private mdblIRPayments As Double
	Private mdblSSPRecovery As Double
	Private mdblSMPRecovery As Double
	Private mdblSMPNIComp As Double
	Private mdblSPPRecovery As Double
	Private mdblSPPNIComp As Double
	Private mdblSAPRecovery As Double
	Private mdblSAPNIComp As Double
	''' <summary>
	''' This is stored, not worked out here. It returns whatever was last assigned and does not sum
	''' the fields above.
	''' </summary>
	Private mdblCalculatedIRReturns As Double
	
	'p21 added fields
	Private mblnAlreadySentByBacs As Boolean
	''' <summary>
	''' String fields start as Nothing, not an empty string. Check for Nothing before calling string
	''' methods on them.
	''' </summary>
	Private mstrCISMRCorrelationID As String
	''' <summary>
	''' CISMRStatus and CISMRError are set independently, so an error text can sit beside any
	''' status, or stay Nothing while a status is set.
	''' </summary>
	Private mstrCISMRStatus As String
	Private mstrCISMRError As String
	
	'p31 new field
	Private mdblOverpaymentWithheld As Double
	
	''P32 new field
	Private mdblASPPRecovery As Double
	''' <summary>
	''' Each Recovery field here is paired with a Compensation field, and the class leaves both
	''' halves of a pair to be set separately.
	''' </summary>
	Private mdblASPPCompensation As Double
	Private mdblOSPPRecovery As Double
	Private mdblOSPPCompensation As Double
	''' <summary>
	''' Long link key that reads 0 until assigned.
	''' </summary>
	Private mlngFKRTILog As Long
	''' <summary>
	''' RTIError has no tie to FKRTILog in this class, and setting one does not change or clear the
	''' other.
	''' </summary>
	Private mstrRTIError As String
	Private mdblNICHoliday As Double
	''' <summary>
	''' Notes and Notes2 accept strings of any length, including Nothing, with no trimming.
	''' </summary>
	Private mstrNotes As String
	Private mstrNotes2 As String
	''' <summary>
	''' Defaults to False until it is assigned.
	''' </summary>
	Private mblnP32ReportRun As Boolean
	
	''P37 new fields
	Private mdblEmploymentAllowance As Double
	Private mdblShPPRecovery As Double
	Private mdblShPPCompensation As Double
	''' <summary>
	''' EmpAllowanceDue is held apart from EmploymentAllowance and neither is derived from the
	''' other, so callers must set both when both apply.
	''' </summary>
	Private mdblEmpAllowanceDue As Double
	
	''Portal
	Private mlngWPKEOYTotal As Long
	''' <summary>
	''' Held as a plain Long, so any number is accepted, not only defined status values.
	''' </summary>
	Private mlngenmPortalRowStatus As Long
	
	'***** Properties *****
	
	Public Property PKEOYTotal() As Long
		Get
			' Each getter returns by assigning to the property name, which VB treats as the return
			' value, and has no side effects, so reading a property any number of times leaves the
			' object unchanged.
			PKEOYTotal = mlngPKEOYTotal
		End Get
		Set(ByVal Value As Long)
			mlngPKEOYTotal = Value
		End Set
	End Property
	
	
	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Long)
			mlngFKCompany = Value
		End Set
	End Property
	
	
	Public Property MonthNumber() As Long
		Get
			MonthNumber = mlngMonthNumber
		End Get
		Set(ByVal Value As Long)
			' No range check is made, so 13 or -1 is stored as given. Under Option Strict Off a
			' Double of 2.5 assigned here rounds to even and stores 2, while 3.5 stores 4.
			mlngMonthNumber = Value
		End Set
	End Property
	
	
	Public Property TaxFunding() As Double
		Get
			TaxFunding = mdblTaxFunding
		End Get
		Set(ByVal Value As Double)
			' Negative values, Double.NaN and infinities are all stored. A NaN here makes any
			' later sum NaN, and every comparison with it False.
			mdblTaxFunding = Value
		End Set
	End Property
	
	
	Public Property SAPSMPSPPSSPFunding() As Double
		Get
			SAPSMPSPPSSPFunding = mdblSAPSMPSPPSSPFunding
		End Get
		Set(ByVal Value As Double)
			mdblSAPSMPSPPSSPFunding = Value
		End Set
	End Property
	
	
	Public Property TaxCreditFunding() As Double
		Get
			TaxCreditFunding = mdblTaxCreditFunding
		End Get
		Set(ByVal Value As Double)
			mdblTaxCreditFunding = Value
		End Set
	End Property
	
	
	Public Property Incentive() As Double
		Get
			Incentive = mdblIncentive
		End Get
		Set(ByVal Value As Double)
			mdblIncentive = Value
		End Set
	End Property
	
	
	Public Property CISDeductions() As Double
		Get
			CISDeductions = mdblCISDeductions
		End Get
		Set(ByVal Value As Double)
			mdblCISDeductions = Value
		End Set
	End Property
	
	
	Public Property SubContractorPayments() As Double
		Get
			SubContractorPayments = mdblSubContractorPayments
		End Get
		Set(ByVal Value As Double)
			mdblSubContractorPayments = Value
		End Set
	End Property
	
	
	Public Property IRPayments() As Double
		Get
			IRPayments = mdblIRPayments
		End Get
		Set(ByVal Value As Double)
			mdblIRPayments = Value
		End Set
	End Property
	
	
	Public Property SSPRecovery() As Double
		Get
			SSPRecovery = mdblSSPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblSSPRecovery = Value
		End Set
	End Property
	
	
	Public Property SMPRecovery() As Double
		Get
			SMPRecovery = mdblSMPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblSMPRecovery = Value
		End Set
	End Property
	
	
	Public Property SMPNIComp() As Double
		Get
			SMPNIComp = mdblSMPNIComp
		End Get
		Set(ByVal Value As Double)
			mdblSMPNIComp = Value
		End Set
	End Property
	
	
	Public Property SPPRecovery() As Double
		Get
			SPPRecovery = mdblSPPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblSPPRecovery = Value
		End Set
	End Property
	
	
	Public Property SPPNIComp() As Double
		Get
			SPPNIComp = mdblSPPNIComp
		End Get
		Set(ByVal Value As Double)
			mdblSPPNIComp = Value
		End Set
	End Property
	
	
	Public Property SAPRecovery() As Double
		Get
			SAPRecovery = mdblSAPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblSAPRecovery = Value
		End Set
	End Property
	
	
	Public Property SAPNIComp() As Double
		Get
			SAPNIComp = mdblSAPNIComp
		End Get
		Set(ByVal Value As Double)
			mdblSAPNIComp = Value
		End Set
	End Property
	
	
	Public Property CalculatedIRReturns() As Double
		Get
			CalculatedIRReturns = mdblCalculatedIRReturns
		End Get
		Set(ByVal Value As Double)
			' The setter takes the value as given, so after changing any amount field the caller
			' must reassign this one if it is meant to stay in step.
			mdblCalculatedIRReturns = Value
		End Set
	End Property
	
	
	Public Property AlreadySentByBacs() As Boolean
		Get
			AlreadySentByBacs = mblnAlreadySentByBacs
		End Get
		Set(ByVal Value As Boolean)
			mblnAlreadySentByBacs = Value
		End Set
	End Property
	
	
	Public Property CISMRCorrelationID() As String
		Get
			CISMRCorrelationID = mstrCISMRCorrelationID
		End Get
		Set(ByVal Value As String)
			' The setter keeps the passed string reference, and assigning Nothing returns the
			' field to its starting state.
			mstrCISMRCorrelationID = Value
		End Set
	End Property
	
	
	Public Property CISMRStatus() As String
		Get
			CISMRStatus = mstrCISMRStatus
		End Get
		Set(ByVal Value As String)
			mstrCISMRStatus = Value
		End Set
	End Property
	
	
	Public Property CISMRError() As String
		Get
			CISMRError = mstrCISMRError
		End Get
		Set(ByVal Value As String)
			mstrCISMRError = Value
		End Set
	End Property
	
	
	Public Property OverpaymentWithheld() As Double
		Get
			OverpaymentWithheld = mdblOverpaymentWithheld
		End Get
		Set(ByVal Value As Double)
			mdblOverpaymentWithheld = Value
		End Set
	End Property
	
	
	Public Property ASPPRecovery() As Double
		Get
			ASPPRecovery = mdblASPPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblASPPRecovery = Value
		End Set
	End Property
	
	
	Public Property ASPPCompensation() As Double
		Get
			ASPPCompensation = mdblASPPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblASPPCompensation = Value
		End Set
	End Property
	
	
	Public Property OSPPRecovery() As Double
		Get
			OSPPRecovery = mdblOSPPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblOSPPRecovery = Value
		End Set
	End Property
	
	
	Public Property OSPPCompensation() As Double
		Get
			OSPPCompensation = mdblOSPPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblOSPPCompensation = Value
		End Set
	End Property
	
	
	Public Property FKRTILog() As Long
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Long)
			' Any Long is accepted, including keys that match no log row, because nothing here
			' looks the key up.
			mlngFKRTILog = Value
		End Set
	End Property
	
	
	Public Property RTIError() As String
		Get
			RTIError = mstrRTIError
		End Get
		Set(ByVal Value As String)
			mstrRTIError = Value
		End Set
	End Property
	
	
	Public Property NICHoliday() As Double
		Get
			NICHoliday = mdblNICHoliday
		End Get
		Set(ByVal Value As Double)
			mdblNICHoliday = Value
		End Set
	End Property
	
	
	Public Property Notes() As String
		Get
			Notes = mstrNotes
		End Get
		Set(ByVal Value As String)
			mstrNotes = Value
		End Set
	End Property
	
	
	Public Property Notes2() As String
		Get
			Notes2 = mstrNotes2
		End Get
		Set(ByVal Value As String)
			mstrNotes2 = Value
		End Set
	End Property
	
	
	Public Property P32ReportRun() As Boolean
		Get
			P32ReportRun = mblnP32ReportRun
		End Get
		Set(ByVal Value As Boolean)
			' P32ReportRun is only a stored flag, and setting it to True runs nothing.
			mblnP32ReportRun = Value
		End Set
	End Property
	
	
	Public Property EmploymentAllowance() As Double
		Get
			EmploymentAllowance = mdblEmploymentAllowance
		End Get
		Set(ByVal Value As Double)
			mdblEmploymentAllowance = Value
		End Set
	End Property
	
	
	Public Property ShPPRecovery() As Double
		Get
			ShPPRecovery = mdblShPPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblShPPRecovery = Value
		End Set
	End Property
	
	
	Public Property ShPPCompensation() As Double
		Get
			ShPPCompensation = mdblShPPCompensation
		End Get
		Set(ByVal Value As Double)
			mdblShPPCompensation = Value
		End Set
	End Property
	
	
	Public Property EmpAllowanceDue() As Double
		Get
			EmpAllowanceDue = mdblEmpAllowanceDue
		End Get
		Set(ByVal Value As Double)
			mdblEmpAllowanceDue = Value
		End Set
	End Property
	
	
	Public Property WPKEOYTotal() As Long
		Get
			WPKEOYTotal = mlngWPKEOYTotal
		End Get
		Set(ByVal Value As Long)
			' WPKEOYTotal is stored separately from PKEOYTotal, and the class neither copies one
			' into the other nor compares them.
			mlngWPKEOYTotal = Value
		End Set
	End Property
	
	
	Public Property enmPortalRowStatus() As Long
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Long)
			' Because the value is a plain Long, converting it to an enum with CType raises no
			' error for an undefined number such as 99. Enum.IsDefined can test it first.
			mlngenmPortalRowStatus = Value
		End Set
	End Property
End Class
