' Copies the default settings of a company from a clsDefaultCompany object into the Parameters
' collection of an ADO command, one input parameter per property, in a fixed order. Nothing here
' sets the command text or runs the command. The command must already exist, and this method only
' appends to it. String properties that are Nothing are replaced with "" on the object itself
' before they are bound, so the method also changes the object it reads. A failure does not
' produce a False result; it is raised again with this method's name as its source.
Partial Public Class clsQTACBL

	''' <summary>
	''' Appends 104 input parameters to rcmdTorteTec and returns True once the last one is in place.
	''' The command is passed ByRef, but only its Parameters collection is changed and the reference
	''' is never reassigned. Parameters already on the command are left alone, so they come before
	''' these ones. Calling this twice on the same command appends the whole set a second time.
	''' vobjDefaultCompany must not be Nothing: the first property read would fail, and the handler
	''' below would raise that error again.
	''' </summary>
	Private Function AppendDefaultCompanyQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjDefaultCompany As clsDefaultCompany) As Boolean
		' Any error jumps to ErrLabel, and the parameters appended before the failing line stay in
		' the collection. For example, a failure while binding AccountOffice leaves the first
		' seven parameters on the command. A caller that catches the error therefore holds a
		' partly filled command and should discard it or clear it.
		On Error GoTo ErrLabel

		' Inside the With block, every CreateParameter and every Parameters reference points to
		' the same command. Each parameter is therefore created by the command it is then appended
		' to.
		With rcmdTorteTec

			' Append always adds to the end of the collection, so a parameter's position follows
			' the order of these lines. When the command text uses positional placeholders,
			' inserting, removing or swapping a line shifts every later value onto the wrong
			' placeholder. The trailing colon in each name is part of the name text. The Size
			' argument is left empty for fixed-size types such as adInteger, adBoolean, adDouble
			' and adDate.
			.Parameters.Append(.CreateParameter("lngFKBankAccount:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKBankAccount))
			.Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKLUPayFrequency))
			.Parameters.Append(.CreateParameter("lngFKLUBACSFileFormat:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKLUBACSFileFormat))
			.Parameters.Append(.CreateParameter("lngFKLUCHAPSFileFormat:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKLUCHAPSFileFormat))
			.Parameters.Append(.CreateParameter("lngFKContact:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKContact))
			.Parameters.Append(.CreateParameter("lngFKPayslipReport:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKPayslipReport))
			' A string property that is Nothing is set to "" on vobjDefaultCompany, not only in
			' the parameter. This means the parameter always carries a string value, and the
			' caller's object keeps the "" afterwards. The same two-line pattern is repeated for
			' every adVarChar parameter below.
			If vobjDefaultCompany.TaxDistrict Is Nothing Then vobjDefaultCompany.TaxDistrict = ""
			' A variable-length string needs an explicit Size. Each field gets its own: 12 here,
			' then 50, 20, 1 and 1073741823 further down. Changing a size changes what the
			' parameter declares it can carry, so the value here and the database column it feeds
			' should be kept in step.
			.Parameters.Append(.CreateParameter("strTaxDistrict:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 12, vobjDefaultCompany.TaxDistrict))
			If vobjDefaultCompany.AccountOffice Is Nothing Then vobjDefaultCompany.AccountOffice = ""
			.Parameters.Append(.CreateParameter("strAccountOffice:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjDefaultCompany.AccountOffice))
			' Boolean flags are bound as adBoolean directly from the property, with no conversion.
			' Many flags follow, and each one's position in the list matters just as much as the
			' integers and strings around it.
			.Parameters.Append(.CreateParameter("blnShowBACSHeader:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowBACSHeader))
			.Parameters.Append(.CreateParameter("lngNICMethod:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.NICMethod))
			.Parameters.Append(.CreateParameter("blnSERelief:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.SERelief))
			.Parameters.Append(.CreateParameter("lngSchemeType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.SchemeType))
			.Parameters.Append(.CreateParameter("blnDisplayForenames:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.DisplayForenames))
			.Parameters.Append(.CreateParameter("lngStaffNoLength:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.StaffNoLength))
			.Parameters.Append(.CreateParameter("lngCalculationType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.CalculationType))
			' Rounding is sent as adDouble exactly as stored. No range check, rounding or
			' conversion is done here, so a value such as 0.5 reaches the command as 0.5.
			.Parameters.Append(.CreateParameter("dblRounding:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.Rounding))
			.Parameters.Append(.CreateParameter("blnPayifNoHours:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PayifNoHours))
			.Parameters.Append(.CreateParameter("blnSinglePayslipPerPage:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.SinglePayslipPerPage))
			.Parameters.Append(.CreateParameter("blnForenamesOnPayslip:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ForenamesOnPayslip))
			.Parameters.Append(.CreateParameter("blnShowPayMethod:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowPayMethod))
			.Parameters.Append(.CreateParameter("blnPrintZeroNetPay:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PrintZeroNetPay))
			.Parameters.Append(.CreateParameter("blnPrintSecurityPayslipBoxes:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PrintSecurityPayslipBoxes))
			.Parameters.Append(.CreateParameter("blnPrintSalutation:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PrintSalutation))
			.Parameters.Append(.CreateParameter("blnSuppressTitles:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.SuppressTitles))
			.Parameters.Append(.CreateParameter("blnShowHolidayPay:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowHolidayPay))
			.Parameters.Append(.CreateParameter("blnShowHolidayCredits:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowHolidayCredits))
			.Parameters.Append(.CreateParameter("blnShowEmployersPension:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowEmployersPension))
			.Parameters.Append(.CreateParameter("blnPageThrowSections:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PageThrowSections))
			.Parameters.Append(.CreateParameter("blnSupressSupercededP11:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.SupressSupercededP11))
			.Parameters.Append(.CreateParameter("blnSuppressTitleShading:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.SuppressTitleShading))
			.Parameters.Append(.CreateParameter("blnShowEeCostIRRem:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowEeCostIRRem))
			.Parameters.Append(.CreateParameter("blnShowAddressOnPayrollLabels:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowAddressOnPayrollLabels))
			.Parameters.Append(.CreateParameter("blnCalcAuditNINetRebate:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.CalcAuditNINetRebate))
			' GLCode gets the same Nothing-to-"" treatment as the other strings and is declared
			' with Size 20, the same as CompanyGLCode further down.
			If vobjDefaultCompany.GLCode Is Nothing Then vobjDefaultCompany.GLCode = ""
			.Parameters.Append(.CreateParameter("strGLCode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjDefaultCompany.GLCode))
			' Five segment lengths come first, then five segment positions, each group in the
			' order company, division, department, location, event. The two groups must keep that
			' matching order. Nothing here checks that a position plus its length fits within the
			' 20 characters declared for GLCode. For example, a position of 18 with a length of 5
			' is passed through unchanged.
			.Parameters.Append(.CreateParameter("lngGLCodeCompanyLength:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeCompanyLength))
			.Parameters.Append(.CreateParameter("lngGLCodeDivisionLength:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeDivisionLength))
			.Parameters.Append(.CreateParameter("lngGLCodeDepartmentLength:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeDepartmentLength))
			.Parameters.Append(.CreateParameter("lngGLCodeLocationLength:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeLocationLength))
			.Parameters.Append(.CreateParameter("lngGLCodeEventLength:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeEventLength))
			.Parameters.Append(.CreateParameter("lngGLCodeCompanyPosition:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeCompanyPosition))
			.Parameters.Append(.CreateParameter("lngGLCodeDivisionPosition:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeDivisionPosition))
			.Parameters.Append(.CreateParameter("lngGLCodeDepartmentPosition:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeDepartmentPosition))
			.Parameters.Append(.CreateParameter("lngGLCodeLocationPosition:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeLocationPosition))
			.Parameters.Append(.CreateParameter("lngGLCodeEventPosition:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.GLCodeEventPosition))
			' Each of the four pay frequencies sends two dates: the payslip date, then the period
			' end date. The frequencies come in the order weekly, two-weekly, four-weekly,
			' monthly. Each pair must stay together and keep its place, because swapping two
			' adDate parameters of the same type produces no type error.
			.Parameters.Append(.CreateParameter("dtmFirstWeeklyPayslipDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstWeeklyPayslipDate))
			.Parameters.Append(.CreateParameter("dtmFirstWeeklyPayPeriodEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstWeeklyPayPeriodEndDate))
			.Parameters.Append(.CreateParameter("dtmFirstTwoWeeklyPayslipDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstTwoWeeklyPayslipDate))
			.Parameters.Append(.CreateParameter("dtmFirstTwoWeeklyPayPeriodEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate))
			.Parameters.Append(.CreateParameter("dtmFirstFourWeeklyPayslipDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstFourWeeklyPayslipDate))
			.Parameters.Append(.CreateParameter("dtmFirstFourWeeklyPayPeriodEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate))
			.Parameters.Append(.CreateParameter("dtmFirstMonthlyPayslipDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstMonthlyPayslipDate))
			.Parameters.Append(.CreateParameter("dtmFirstMonthlyPayPeriodEndDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FirstMonthlyPayPeriodEndDate))
			' FKTaxDistrict is an integer sent in addition to the strTaxDistrict string bound
			' earlier. Both are always appended, and neither replaces the other.
			.Parameters.Append(.CreateParameter("lngFKTaxDistrict:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKTaxDistrict))
			If vobjDefaultCompany.CompanyGLCode Is Nothing Then vobjDefaultCompany.CompanyGLCode = ""
			.Parameters.Append(.CreateParameter("strCompanyGLCode:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, vobjDefaultCompany.CompanyGLCode))
			' The day of the month, the week number within the month and the day of the week are
			' three separate integers. They are passed as stored, without checking them against
			' each other.
			.Parameters.Append(.CreateParameter("lngDateOfEachMonth:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.DateOfEachMonth))
			.Parameters.Append(.CreateParameter("lngWeekNumberOfMonth:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.WeekNumberOfMonth))
			.Parameters.Append(.CreateParameter("lngDayOfWeek:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.DayOfWeek))
			.Parameters.Append(.CreateParameter("blnCHAPSAdviceIndicator:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.CHAPSAdviceIndicator))
			.Parameters.Append(.CreateParameter("blnYTDIRRem:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.YTDIRRem))
			.Parameters.Append(.CreateParameter("blnWindowedOHPZ1:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.WindowedOHPZ1))
			.Parameters.Append(.CreateParameter("blnBACSListDates:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.BACSListDates))
			.Parameters.Append(.CreateParameter("blnShowERNI:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ShowERNI))
			.Parameters.Append(.CreateParameter("lngBasicPayAdjustment:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.BasicPayAdjustment))
			.Parameters.Append(.CreateParameter("blnThreePartP45Stat:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ThreePartP45Stat))
			.Parameters.Append(.CreateParameter("blnExcludeOnHold:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ExcludeOnHold))
			.Parameters.Append(.CreateParameter("blnDEOFormat:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.DEOFormat))
			.Parameters.Append(.CreateParameter("blnEmailPayslipToEmp:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.EmailPayslipToEmp))
			.Parameters.Append(.CreateParameter("blnSalaried:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.Salaried))
			.Parameters.Append(.CreateParameter("blnIrregularPayment:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.IrregularPayment))
			If vobjDefaultCompany.NormalHoursWorked Is Nothing Then vobjDefaultCompany.NormalHoursWorked = ""
			' NormalHoursWorked is declared with Size 1, so its parameter is sized for a single
			' character. The Nothing check above makes sure an unset value arrives as "" rather
			' than Nothing.
			.Parameters.Append(.CreateParameter("strNormalHoursWorked:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1, vobjDefaultCompany.NormalHoursWorked))
			.Parameters.Append(.CreateParameter("blnHolidayHours:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.HolidayHours))
			.Parameters.Append(.CreateParameter("dblHolsAllowance:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.HolsAllowance))
			.Parameters.Append(.CreateParameter("lngFKLUPaymentMethod:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKLUPaymentMethod))
			.Parameters.Append(.CreateParameter("dblPayRate:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PayRate))
			.Parameters.Append(.CreateParameter("dblStdHours:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.StdHours))
			.Parameters.Append(.CreateParameter("lngFKLUPensionSchemeType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKLUPensionSchemeType))
			.Parameters.Append(.CreateParameter("blnFreeOfTaxPayments:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FreeOfTaxPayments))
			.Parameters.Append(.CreateParameter("blnExpensesorBenefits:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ExpensesorBenefits))
			.Parameters.Append(.CreateParameter("blnEmpOutOfUK:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.EmpOutOfUK))
			.Parameters.Append(.CreateParameter("blnEmpPaidtoThirdParty:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.EmpPaidtoThirdParty))
			.Parameters.Append(.CreateParameter("blnServicePayments:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.ServicePayments))
			.Parameters.Append(.CreateParameter("blnP11DDue:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.P11DDue))
			.Parameters.Append(.CreateParameter("lngFKLUNICode:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKLUNICode))
			.Parameters.Append(.CreateParameter("blnHMRCPaymentQuarterly:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.HMRCPaymentQuarterly))
			' The free-text fields from here to the end are all declared with Size 1073741823, far
			' larger than the other string sizes in this method. Each one still goes through the
			' Nothing-to-"" step first.
			If vobjDefaultCompany.QuarterlyRptTextPayDirect Is Nothing Then vobjDefaultCompany.QuarterlyRptTextPayDirect = ""
			.Parameters.Append(.CreateParameter("strQuarterlyRptTextPayDirect:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.QuarterlyRptTextPayDirect))
			If vobjDefaultCompany.QuarterlyRptTextNotPD Is Nothing Then vobjDefaultCompany.QuarterlyRptTextNotPD = ""
			.Parameters.Append(.CreateParameter("strQuarterlyRptTextNotPD:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.QuarterlyRptTextNotPD))
			' PayDirect is appended after both quarterly report texts even though it is a flag.
			' Its place is fixed by the order of the list, not by its type.
			.Parameters.Append(.CreateParameter("blnPayDirect:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.PayDirect))
			' The four postponement integers follow the same frequency order used for the first
			' payslip dates: weekly, two-weekly, four-weekly, monthly.
			.Parameters.Append(.CreateParameter("lngWeeklyPostponement:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.WeeklyPostponement))
			.Parameters.Append(.CreateParameter("lngTwoWeeklyPostponement:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.TwoWeeklyPostponement))
			.Parameters.Append(.CreateParameter("lngFourWeeklyPostponement:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FourWeeklyPostponement))
			.Parameters.Append(.CreateParameter("lngMonthlyPostponement:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.MonthlyPostponement))
			' AnnualTaxMonth and HMRCPayment are plain integers taken straight from the object.
			' They are separate from the HMRCPaymentQuarterly flag bound earlier.
			.Parameters.Append(.CreateParameter("lngAnnualTaxMonth:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.AnnualTaxMonth))
			.Parameters.Append(.CreateParameter("lngHMRCPayment:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.HMRCPayment))
			.Parameters.Append(.CreateParameter("blnOnePageCalcAuditReport:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.OnePageCalcAuditReport))
			.Parameters.Append(.CreateParameter("lngFKSection:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.FKSection))
			.Parameters.Append(.CreateParameter("lngEffectiveDateOption:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , vobjDefaultCompany.EffectiveDateOption))
			' The employee email subject and message come first, then the company email subject
			' and message. Each subject is bound immediately before its message.
			If vobjDefaultCompany.EmailSubject Is Nothing Then vobjDefaultCompany.EmailSubject = ""
			.Parameters.Append(.CreateParameter("strEmailSubject:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.EmailSubject))
			If vobjDefaultCompany.EmailMessage Is Nothing Then vobjDefaultCompany.EmailMessage = ""
			.Parameters.Append(.CreateParameter("strEmailMessage:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.EmailMessage))
			If vobjDefaultCompany.CompanyEmailSubject Is Nothing Then vobjDefaultCompany.CompanyEmailSubject = ""
			.Parameters.Append(.CreateParameter("strCompanyEmailSubject:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.CompanyEmailSubject))
			If vobjDefaultCompany.CompanyEmailMessage Is Nothing Then vobjDefaultCompany.CompanyEmailMessage = ""
			.Parameters.Append(.CreateParameter("strCompanyEmailMessage:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.CompanyEmailMessage))
			' The three letter texts and the insert text are the last parameters appended. Any new
			' parameter added after them becomes the final one in the collection.
			If vobjDefaultCompany.AutoEnrolmentLetter Is Nothing Then vobjDefaultCompany.AutoEnrolmentLetter = ""
			.Parameters.Append(.CreateParameter("strAutoEnrolmentLetter:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.AutoEnrolmentLetter))
			If vobjDefaultCompany.AutoEnrolmentInsert Is Nothing Then vobjDefaultCompany.AutoEnrolmentInsert = ""
			.Parameters.Append(.CreateParameter("strAutoEnrolmentInsert:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.AutoEnrolmentInsert))
			If vobjDefaultCompany.NonEnrolmentLetter Is Nothing Then vobjDefaultCompany.NonEnrolmentLetter = ""
			.Parameters.Append(.CreateParameter("strNonEnrolmentLetter:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.NonEnrolmentLetter))
			If vobjDefaultCompany.PostponementLetter Is Nothing Then vobjDefaultCompany.PostponementLetter = ""
			.Parameters.Append(.CreateParameter("strPostponementLetter:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 1073741823, vobjDefaultCompany.PostponementLetter))

		End With

		' Assigning to the function name sets the return value. This line is reached only after
		' every Append has succeeded, so True means all parameters are on the command.
		AppendDefaultCompanyQueryParams = True
		' Exit Function keeps a successful call from falling through into ErrLabel. Without it,
		' the handler would raise Err again even when no error occurred.
		Exit Function

' Only errors raised between On Error GoTo and Exit Function arrive here, including a failure in
' any property read or CreateParameter call.
ErrLabel:
		With Err
			' An error whose Source is this assembly's name gets a more specific source. For
			' example, an error raised inside this assembly with Source equal to the assembly name
			' leaves with Source "clsQTACBL.AppendDefaultCompanyQueryParams". An error whose
			' Source names another component keeps that source.
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL.AppendDefaultCompanyQueryParams"
			' The same Number and Description are raised again to the caller. As a result, this
			' function never returns False: a caller sees either True or an error.
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

End Class
