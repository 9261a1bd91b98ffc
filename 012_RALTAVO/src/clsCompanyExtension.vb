Option Strict Off
Option Explicit On

''' <summary>
''' Per-company print options for the reports below, plus a few numeric settings. Every flag is an
''' independent Boolean that defaults to False. No property validates its value or changes another,
''' so turning on a report does not turn on its YTD partner.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsCompanyExtension")> Public Class clsCompanyExtension

	Private Const mstr_MODULE_NAME As String = "clsCompanyExtension"

	'local variable(s) to hold property value(s)
	Private mlngPKCompanyExtension As Long
	'local variable(s) to hold property value(s)
	Private mlngFKCompany As Long
	'local variable(s) to hold property value(s)
	Private mlngAutoRepPayFreq As Long
	'local variable(s) to hold property value(s)
	Private mlngAutoRepPayPeriod As Long
	'local variable(s) to hold property value(s)
	Private mblnPayslip As Boolean
	'local variable(s) to hold property value(s)
	Private mblnCalculationAudit As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeDetailedAEOs As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeDecBalances As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeP11NIC As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeP11Tax As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeP11Combo As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeAbsenceByDate As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeAbsenceByType As Boolean
	'local variable(s) to hold property value(s)
	Private mblnStatutoryYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnTaxYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnNIYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnStudentLoanYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnIRRemittance As Boolean
	'local variable(s) to hold property value(s)
	Private mblnIRRemittanceYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAddDedAnalysis As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAddDedAnalysisYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPayrollSummary As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPayrollSummaryYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnCompDivDepLocTotals As Boolean
	'local variable(s) to hold property value(s)
	Private mblnCompDivDepLocTotalsYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPensionSummary As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPensionSummaryYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPensionDetails As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPensionDetailsYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPaymentSummary As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAbsenceByPayPeriod As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAbsenceByPayPeriodYTD As Boolean
	'local variable(s) to hold property value(s)
	Private mblnCoinAnalysis As Boolean
	'local variable(s) to hold property value(s)
	Private mblnCashReceiptList As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAverageHours As Boolean
	'local variable(s) to hold property value(s)
	Private mblnHolidayCredits As Boolean
	'local variable(s) to hold property value(s)
	Private mblnDetailedHolidayCredits As Boolean
	'local variable(s) to hold property value(s)
	Private mblnBACSAuthorisation As Boolean
	'local variable(s) to hold property value(s)
	Private mblnDepartmentalCosting As Boolean
	'local variable(s) to hold property value(s)
	Private mblnDepartmentalCostingTotals As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeCostReport As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPensionYTDSummary As Boolean
	'local variable(s) to hold property value(s)
	Private mblnReconcilliationReport As Boolean
	'local variable(s) to hold property value(s)
	Private mblnPayslipSummary As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEeAddressList As Boolean
	'local variable(s) to hold property value(s)
	Private mdblContractorUTR As Double
	'local variable(s) to hold property value(s)
	Private mlngNextCISDue As Long
	'local variable(s) to hold property value(s)
	Private mlngCostings As Long
	'local variable(s) to hold property value(s)
	Private mblnShowRetainedHolidayPay As Boolean
	'local variable(s) to hold property value(s)
	Private mblnBACSListDates As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEmployeeList As Boolean
	'local variable(s) to hold property value(s)
	Private mblnChequeList As Boolean
	'local variable(s) to hold property value(s)
	Private mblnBACSList As Boolean
	'local variable(s) to hold property value(s)
	Private mblnEmployeeDetailList As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAEOSummary As Boolean
	'local variable(s) to hold property value(s)
	Private mblnAutopayList As Boolean

	''' <summary>
	''' The record key and company key both stay 0 until assigned; nothing here confirms either
	''' refers to an existing row.
	''' </summary>
	Public Property PKCompanyExtension() As Long
		Get
			PKCompanyExtension = mlngPKCompanyExtension
		End Get
		Set(ByVal Value As Long)
			mlngPKCompanyExtension = Value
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

	''' <summary>
	''' Frequency and period are separate raw Longs; no check ties a period number to how many
	''' periods the frequency allows.
	''' </summary>
	Public Property AutoRepPayFreq() As Long
		Get
			AutoRepPayFreq = mlngAutoRepPayFreq
		End Get
		Set(ByVal Value As Long)
			mlngAutoRepPayFreq = Value
		End Set
	End Property

	Public Property AutoRepPayPeriod() As Long
		Get
			AutoRepPayPeriod = mlngAutoRepPayPeriod
		End Get
		Set(ByVal Value As Long)
			mlngAutoRepPayPeriod = Value
		End Set
	End Property

	Public Property Payslip() As Boolean
		Get
			Payslip = mblnPayslip
		End Get
		Set(ByVal Value As Boolean)
			mblnPayslip = Value
		End Set
	End Property

	Public Property CalculationAudit() As Boolean
		Get
			CalculationAudit = mblnCalculationAudit
		End Get
		Set(ByVal Value As Boolean)
			mblnCalculationAudit = Value
		End Set
	End Property

	Public Property EeDetailedAEOs() As Boolean
		Get
			EeDetailedAEOs = mblnEeDetailedAEOs
		End Get
		Set(ByVal Value As Boolean)
			mblnEeDetailedAEOs = Value
		End Set
	End Property

	Public Property EeDecBalances() As Boolean
		Get
			EeDecBalances = mblnEeDecBalances
		End Get
		Set(ByVal Value As Boolean)
			mblnEeDecBalances = Value
		End Set
	End Property

	Public Property EeP11NIC() As Boolean
		Get
			EeP11NIC = mblnEeP11NIC
		End Get
		Set(ByVal Value As Boolean)
			mblnEeP11NIC = Value
		End Set
	End Property

	Public Property EeP11Tax() As Boolean
		Get
			EeP11Tax = mblnEeP11Tax
		End Get
		Set(ByVal Value As Boolean)
			mblnEeP11Tax = Value
		End Set
	End Property

	''' <summary>
	''' Stored separately from EeP11NIC and EeP11Tax; setting the combined flag changes neither.
	''' </summary>
	Public Property EeP11Combo() As Boolean
		Get
			EeP11Combo = mblnEeP11Combo
		End Get
		Set(ByVal Value As Boolean)
			mblnEeP11Combo = Value
		End Set
	End Property

	Public Property EeAbsenceByDate() As Boolean
		Get
			EeAbsenceByDate = mblnEeAbsenceByDate
		End Get
		Set(ByVal Value As Boolean)
			mblnEeAbsenceByDate = Value
		End Set
	End Property

	Public Property EeAbsenceByType() As Boolean
		Get
			EeAbsenceByType = mblnEeAbsenceByType
		End Get
		Set(ByVal Value As Boolean)
			mblnEeAbsenceByType = Value
		End Set
	End Property

	Public Property StatutoryYTD() As Boolean
		Get
			StatutoryYTD = mblnStatutoryYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnStatutoryYTD = Value
		End Set
	End Property

	Public Property TaxYTD() As Boolean
		Get
			TaxYTD = mblnTaxYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnTaxYTD = Value
		End Set
	End Property

	Public Property NIYTD() As Boolean
		Get
			NIYTD = mblnNIYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnNIYTD = Value
		End Set
	End Property

	Public Property StudentLoanYTD() As Boolean
		Get
			StudentLoanYTD = mblnStudentLoanYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnStudentLoanYTD = Value
		End Set
	End Property

	Public Property IRRemittance() As Boolean
		Get
			IRRemittance = mblnIRRemittance
		End Get
		Set(ByVal Value As Boolean)
			mblnIRRemittance = Value
		End Set
	End Property

	Public Property IRRemittanceYTD() As Boolean
		Get
			IRRemittanceYTD = mblnIRRemittanceYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnIRRemittanceYTD = Value
		End Set
	End Property

	Public Property AddDedAnalysis() As Boolean
		Get
			AddDedAnalysis = mblnAddDedAnalysis
		End Get
		Set(ByVal Value As Boolean)
			mblnAddDedAnalysis = Value
		End Set
	End Property

	Public Property AddDedAnalysisYTD() As Boolean
		Get
			AddDedAnalysisYTD = mblnAddDedAnalysisYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnAddDedAnalysisYTD = Value
		End Set
	End Property

	Public Property PayrollSummary() As Boolean
		Get
			PayrollSummary = mblnPayrollSummary
		End Get
		Set(ByVal Value As Boolean)
			mblnPayrollSummary = Value
		End Set
	End Property

	''' <summary>
	''' Each YTD flag is stored apart from its period flag, so a caller that wants both must set
	''' both.
	''' </summary>
	Public Property PayrollSummaryYTD() As Boolean
		Get
			PayrollSummaryYTD = mblnPayrollSummaryYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnPayrollSummaryYTD = Value
		End Set
	End Property

	Public Property CompDivDepLocTotals() As Boolean
		Get
			CompDivDepLocTotals = mblnCompDivDepLocTotals
		End Get
		Set(ByVal Value As Boolean)
			mblnCompDivDepLocTotals = Value
		End Set
	End Property

	Public Property CompDivDepLocTotalsYTD() As Boolean
		Get
			CompDivDepLocTotalsYTD = mblnCompDivDepLocTotalsYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnCompDivDepLocTotalsYTD = Value
		End Set
	End Property

	Public Property PensionSummary() As Boolean
		Get
			PensionSummary = mblnPensionSummary
		End Get
		Set(ByVal Value As Boolean)
			mblnPensionSummary = Value
		End Set
	End Property

	Public Property PensionSummaryYTD() As Boolean
		Get
			PensionSummaryYTD = mblnPensionSummaryYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnPensionSummaryYTD = Value
		End Set
	End Property

	Public Property PensionDetails() As Boolean
		Get
			PensionDetails = mblnPensionDetails
		End Get
		Set(ByVal Value As Boolean)
			mblnPensionDetails = Value
		End Set
	End Property

	Public Property PensionDetailsYTD() As Boolean
		Get
			PensionDetailsYTD = mblnPensionDetailsYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnPensionDetailsYTD = Value
		End Set
	End Property

	Public Property PaymentSummary() As Boolean
		Get
			PaymentSummary = mblnPaymentSummary
		End Get
		Set(ByVal Value As Boolean)
			mblnPaymentSummary = Value
		End Set
	End Property

	Public Property AbsenceByPayPeriod() As Boolean
		Get
			AbsenceByPayPeriod = mblnAbsenceByPayPeriod
		End Get
		Set(ByVal Value As Boolean)
			mblnAbsenceByPayPeriod = Value
		End Set
	End Property

	Public Property AbsenceByPayPeriodYTD() As Boolean
		Get
			AbsenceByPayPeriodYTD = mblnAbsenceByPayPeriodYTD
		End Get
		Set(ByVal Value As Boolean)
			mblnAbsenceByPayPeriodYTD = Value
		End Set
	End Property

	Public Property CoinAnalysis() As Boolean
		Get
			CoinAnalysis = mblnCoinAnalysis
		End Get
		Set(ByVal Value As Boolean)
			mblnCoinAnalysis = Value
		End Set
	End Property

	Public Property CashReceiptList() As Boolean
		Get
			CashReceiptList = mblnCashReceiptList
		End Get
		Set(ByVal Value As Boolean)
			mblnCashReceiptList = Value
		End Set
	End Property

	Public Property AverageHours() As Boolean
		Get
			AverageHours = mblnAverageHours
		End Get
		Set(ByVal Value As Boolean)
			mblnAverageHours = Value
		End Set
	End Property

	Public Property HolidayCredits() As Boolean
		Get
			HolidayCredits = mblnHolidayCredits
		End Get
		Set(ByVal Value As Boolean)
			mblnHolidayCredits = Value
		End Set
	End Property

	''' <summary>
	''' Independent of HolidayCredits; either can be True without the other.
	''' </summary>
	Public Property DetailedHolidayCredits() As Boolean
		Get
			DetailedHolidayCredits = mblnDetailedHolidayCredits
		End Get
		Set(ByVal Value As Boolean)
			mblnDetailedHolidayCredits = Value
		End Set
	End Property

	Public Property BACSAuthorisation() As Boolean
		Get
			BACSAuthorisation = mblnBACSAuthorisation
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSAuthorisation = Value
		End Set
	End Property

	Public Property DepartmentalCosting() As Boolean
		Get
			DepartmentalCosting = mblnDepartmentalCosting
		End Get
		Set(ByVal Value As Boolean)
			mblnDepartmentalCosting = Value
		End Set
	End Property

	Public Property DepartmentalCostingTotals() As Boolean
		Get
			DepartmentalCostingTotals = mblnDepartmentalCostingTotals
		End Get
		Set(ByVal Value As Boolean)
			mblnDepartmentalCostingTotals = Value
		End Set
	End Property

	Public Property EeCostReport() As Boolean
		Get
			EeCostReport = mblnEeCostReport
		End Get
		Set(ByVal Value As Boolean)
			mblnEeCostReport = Value
		End Set
	End Property

	''' <summary>
	''' Separate from PensionSummaryYTD; the two flags are stored and set independently.
	''' </summary>
	Public Property PensionYTDSummary() As Boolean
		Get
			PensionYTDSummary = mblnPensionYTDSummary
		End Get
		Set(ByVal Value As Boolean)
			mblnPensionYTDSummary = Value
		End Set
	End Property

	Public Property ReconcilliationReport() As Boolean
		Get
			ReconcilliationReport = mblnReconcilliationReport
		End Get
		Set(ByVal Value As Boolean)
			mblnReconcilliationReport = Value
		End Set
	End Property

	''' <summary>
	''' Independent of Payslip; neither flag affects the other.
	''' </summary>
	Public Property PayslipSummary() As Boolean
		Get
			PayslipSummary = mblnPayslipSummary
		End Get
		Set(ByVal Value As Boolean)
			mblnPayslipSummary = Value
		End Set
	End Property

	Public Property EeAddressList() As Boolean
		Get
			EeAddressList = mblnEeAddressList
		End Get
		Set(ByVal Value As Boolean)
			mblnEeAddressList = Value
		End Set
	End Property

	''' <summary>
	''' A Double keeps no leading zeros or text formatting. It holds whole numbers exactly only up
	''' to 2^53 (9,007,199,254,740,992), and a larger value is rounded.
	''' </summary>
	Public Property ContractorUTR() As Double
		Get
			ContractorUTR = mdblContractorUTR
		End Get
		Set(ByVal Value As Double)
			mdblContractorUTR = Value
		End Set
	End Property

	''' <summary>
	''' A raw Long with no range or format check.
	''' </summary>
	Public Property NextCISDue() As Long
		Get
			NextCISDue = mlngNextCISDue
		End Get
		Set(ByVal Value As Long)
			mlngNextCISDue = Value
		End Set
	End Property

	''' <summary>
	''' A Long, not a Boolean like the flags around it, so it can carry more than on and off.
	''' </summary>
	Public Property Costings() As Long
		Get
			Costings = mlngCostings
		End Get
		Set(ByVal Value As Long)
			mlngCostings = Value
		End Set
	End Property

	Public Property ShowRetainedHolidayPay() As Boolean
		Get
			ShowRetainedHolidayPay = mblnShowRetainedHolidayPay
		End Get
		Set(ByVal Value As Boolean)
			mblnShowRetainedHolidayPay = Value
		End Set
	End Property

	''' <summary>
	''' Stored apart from BACSList and not cleared when BACSList is False.
	''' </summary>
	Public Property BACSListDates() As Boolean
		Get
			BACSListDates = mblnBACSListDates
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSListDates = Value
		End Set
	End Property

	Public Property EmployeeList() As Boolean
		Get
			EmployeeList = mblnEmployeeList
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeList = Value
		End Set
	End Property

	Public Property ChequeList() As Boolean
		Get
			ChequeList = mblnChequeList
		End Get
		Set(ByVal Value As Boolean)
			mblnChequeList = Value
		End Set
	End Property

	Public Property BACSList() As Boolean
		Get
			BACSList = mblnBACSList
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSList = Value
		End Set
	End Property

	Public Property EmployeeDetailList() As Boolean
		Get
			EmployeeDetailList = mblnEmployeeDetailList
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeDetailList = Value
		End Set
	End Property

	Public Property AEOSummary() As Boolean
		Get
			AEOSummary = mblnAEOSummary
		End Get
		Set(ByVal Value As Boolean)
			mblnAEOSummary = Value
		End Set
	End Property


	Public Property AutopayList() As Boolean
		Get
			AutopayList = mblnAutopayList
		End Get
		Set(ByVal Value As Boolean)
			mblnAutopayList = Value
		End Set
	End Property
End Class
