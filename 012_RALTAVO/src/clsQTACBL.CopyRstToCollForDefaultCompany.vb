' Copies every row of an ADO recordset of default company settings into a new
' VELRERIX.clsDefaultCompanys collection, one clsDefaultCompany item per row, and hands that
' collection back through a ByRef parameter. Each column is read by name. A NULL value becomes a
' default chosen by the column's type prefix before it is assigned to the matching property. The
' function returns True when the recordset was not at BOF and False otherwise, and the copy loop
' leaves the shared recordset positioned at EOF. Error 3265 ("Item cannot be found in the
' collection", as the handler's own comment says) resumes at the next statement instead of
' stopping the copy. Any other error is re-raised, naming this method as its source when it came
' from this application.
Option Strict Off
Option Explicit On

Imports ADODB
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' rst is only read and moved, never closed. rcol is replaced with the collection built here on
    ''' both normal exits, so any collection the caller passed in is discarded. If an error is
    ''' re-raised, the code never reaches the assignment to rcol, and the caller's variable keeps
    ''' its previous value. The Boolean result is set in only two places: True after the row loop,
    ''' and False when the recordset starts at BOF.
    ''' </summary>
    Private Function CopyRstToCollForDefaultCompany(ByRef rst As Recordset, ByRef rcol As VELRERIX.clsDefaultCompanys) As Boolean
        ' Every run-time error in the body jumps to modError. That includes a column name missing
        ' from the recordset and a field value that cannot be converted to the property's type.
        ' The handler decides whether to resume or re-raise.
        On Error GoTo modError

        Dim rcolDefaultCompanys As VELRERIX.clsDefaultCompanys

        ' The collection is built in a local and handed to rcol only after the loop ends. An error
        ' that aborts part way through therefore never exposes a half-filled collection to the
        ' caller.
        rcolDefaultCompanys = New VELRERIX.clsDefaultCompanys
        Dim pobjDefaultCompany As VELRERIX.clsDefaultCompany

        pobjDefaultCompany = New VELRERIX.clsDefaultCompany

        ' An empty recordset has BOF and EOF both True, so this branch is skipped. No item is
        ' created, and the function returns False with an empty collection.
        If rst.BOF = False Then

            ' Rewinding first means the copy always starts at row one, whatever position the
            ' caller left the cursor in. For example, a recordset already read to EOF by the
            ' caller is still copied in full.
            rst.MoveFirst()
            While rst.EOF = False

                ' Add returns the item it has just placed in the collection, so every property set
                ' below lands on that member. One item is added per row, in recordset order. A
                ' recordset of three rows yields a collection of three items.
                pobjDefaultCompany = rcolDefaultCompanys.Add("")

                ' A NULL primary key becomes -1. A row whose key is NULL can still be told apart
                ' from a real key, as long as real keys are never -1.
                If IsDBNull(rst.Fields("lngPKDefaultCompany").Value) Then
                    pobjDefaultCompany.PKDefaultCompany = -1
                Else
                    ' Field.Value is an Object. Assigning it to a typed property compiles because
                    ' Option Strict is Off, and the conversion happens at run time. A value that
                    ' cannot convert raises an error other than 3265, which the handler re-raises.
                    pobjDefaultCompany.PKDefaultCompany = rst.Fields("lngPKDefaultCompany").Value
                End If


                ' Every lng column below, foreign keys included, follows the same rule: NULL
                ' becomes -1, and anything else is copied as is. For example, lngFKBankAccount
                ' NULL gives FKBankAccount = -1, while 42 gives 42. A stored -1 and a NULL look
                ' the same once copied.
                If IsDBNull(rst.Fields("lngFKBankAccount").Value) Then
                    pobjDefaultCompany.FKBankAccount = -1
                Else
                    pobjDefaultCompany.FKBankAccount = rst.Fields("lngFKBankAccount").Value
                End If


                If IsDBNull(rst.Fields("lngFKLUPayFrequency").Value) Then
                    pobjDefaultCompany.FKLUPayFrequency = -1
                Else
                    pobjDefaultCompany.FKLUPayFrequency = rst.Fields("lngFKLUPayFrequency").Value
                End If


                If IsDBNull(rst.Fields("lngFKLUBACSFileFormat").Value) Then
                    pobjDefaultCompany.FKLUBACSFileFormat = -1
                Else
                    pobjDefaultCompany.FKLUBACSFileFormat = rst.Fields("lngFKLUBACSFileFormat").Value
                End If


                If IsDBNull(rst.Fields("lngFKLUCHAPSFileFormat").Value) Then
                    pobjDefaultCompany.FKLUCHAPSFileFormat = -1
                Else
                    pobjDefaultCompany.FKLUCHAPSFileFormat = rst.Fields("lngFKLUCHAPSFileFormat").Value
                End If


                ' FKContact and FKPayslipReport follow the same -1 rule as the other foreign keys.
                ' No lookup is done here to check that the referenced rows exist.
                If IsDBNull(rst.Fields("lngFKContact").Value) Then
                    pobjDefaultCompany.FKContact = -1
                Else
                    pobjDefaultCompany.FKContact = rst.Fields("lngFKContact").Value
                End If


                If IsDBNull(rst.Fields("lngFKPayslipReport").Value) Then
                    pobjDefaultCompany.FKPayslipReport = -1
                Else
                    pobjDefaultCompany.FKPayslipReport = rst.Fields("lngFKPayslipReport").Value
                End If


                ' Every str column takes an empty string when NULL. A NULL text and an empty
                ' stored text are indistinguishable after the copy.
                If IsDBNull(rst.Fields("strTaxDistrict").Value) Then
                    pobjDefaultCompany.TaxDistrict = ""
                Else
                    pobjDefaultCompany.TaxDistrict = rst.Fields("strTaxDistrict").Value
                End If


                ' AccountOffice is read as text, like TaxDistrict just above. Both are copied
                ' without trimming or validation.
                If IsDBNull(rst.Fields("strAccountOffice").Value) Then
                    pobjDefaultCompany.AccountOffice = ""
                Else
                    pobjDefaultCompany.AccountOffice = rst.Fields("strAccountOffice").Value
                End If


                ' Every bln column takes False when NULL, so an unset flag reads the same as a
                ' flag stored as off. A NULL blnShowBACSHeader gives ShowBACSHeader = False.
                If IsDBNull(rst.Fields("blnShowBACSHeader").Value) Then
                    pobjDefaultCompany.ShowBACSHeader = False
                Else
                    pobjDefaultCompany.ShowBACSHeader = rst.Fields("blnShowBACSHeader").Value
                End If


                ' NICMethod, SchemeType and CalculationType are numeric option values held as lng
                ' columns. Each becomes -1 when NULL, and no range check is made here.
                If IsDBNull(rst.Fields("lngNICMethod").Value) Then
                    pobjDefaultCompany.NICMethod = -1
                Else
                    pobjDefaultCompany.NICMethod = rst.Fields("lngNICMethod").Value
                End If


                If IsDBNull(rst.Fields("blnSERelief").Value) Then
                    pobjDefaultCompany.SERelief = False
                Else
                    pobjDefaultCompany.SERelief = rst.Fields("blnSERelief").Value
                End If


                If IsDBNull(rst.Fields("lngSchemeType").Value) Then
                    pobjDefaultCompany.SchemeType = -1
                Else
                    pobjDefaultCompany.SchemeType = rst.Fields("lngSchemeType").Value
                End If


                If IsDBNull(rst.Fields("blnDisplayForenames").Value) Then
                    pobjDefaultCompany.DisplayForenames = False
                Else
                    pobjDefaultCompany.DisplayForenames = rst.Fields("blnDisplayForenames").Value
                End If


                ' StaffNoLength becomes -1 rather than 0 when NULL. Code that uses it as a length
                ' sees a negative number for an unset value.
                If IsDBNull(rst.Fields("lngStaffNoLength").Value) Then
                    pobjDefaultCompany.StaffNoLength = -1
                Else
                    pobjDefaultCompany.StaffNoLength = rst.Fields("lngStaffNoLength").Value
                End If


                If IsDBNull(rst.Fields("lngCalculationType").Value) Then
                    pobjDefaultCompany.CalculationType = -1
                Else
                    pobjDefaultCompany.CalculationType = rst.Fields("lngCalculationType").Value
                End If


                ' The dbl columns (Rounding, HolsAllowance, PayRate, StdHours) default to 0 on
                ' NULL, not -1. Zero is therefore both the unset value and a possible stored
                ' value.
                If IsDBNull(rst.Fields("dblRounding").Value) Then
                    pobjDefaultCompany.Rounding = 0
                Else
                    pobjDefaultCompany.Rounding = rst.Fields("dblRounding").Value
                End If


                ' The payslip and report display flags from here on are plain bln columns. Each is
                ' False when NULL and is copied straight from the field otherwise.
                If IsDBNull(rst.Fields("blnPayifNoHours").Value) Then
                    pobjDefaultCompany.PayifNoHours = False
                Else
                    pobjDefaultCompany.PayifNoHours = rst.Fields("blnPayifNoHours").Value
                End If


                If IsDBNull(rst.Fields("blnSinglePayslipPerPage").Value) Then
                    pobjDefaultCompany.SinglePayslipPerPage = False
                Else
                    pobjDefaultCompany.SinglePayslipPerPage = rst.Fields("blnSinglePayslipPerPage").Value
                End If


                If IsDBNull(rst.Fields("blnForenamesOnPayslip").Value) Then
                    pobjDefaultCompany.ForenamesOnPayslip = False
                Else
                    pobjDefaultCompany.ForenamesOnPayslip = rst.Fields("blnForenamesOnPayslip").Value
                End If


                If IsDBNull(rst.Fields("blnShowPayMethod").Value) Then
                    pobjDefaultCompany.ShowPayMethod = False
                Else
                    pobjDefaultCompany.ShowPayMethod = rst.Fields("blnShowPayMethod").Value
                End If


                If IsDBNull(rst.Fields("blnPrintZeroNetPay").Value) Then
                    pobjDefaultCompany.PrintZeroNetPay = False
                Else
                    pobjDefaultCompany.PrintZeroNetPay = rst.Fields("blnPrintZeroNetPay").Value
                End If


                If IsDBNull(rst.Fields("blnPrintSecurityPayslipBoxes").Value) Then
                    pobjDefaultCompany.PrintSecurityPayslipBoxes = False
                Else
                    pobjDefaultCompany.PrintSecurityPayslipBoxes = rst.Fields("blnPrintSecurityPayslipBoxes").Value
                End If


                If IsDBNull(rst.Fields("blnPrintSalutation").Value) Then
                    pobjDefaultCompany.PrintSalutation = False
                Else
                    pobjDefaultCompany.PrintSalutation = rst.Fields("blnPrintSalutation").Value
                End If


                If IsDBNull(rst.Fields("blnSuppressTitles").Value) Then
                    pobjDefaultCompany.SuppressTitles = False
                Else
                    pobjDefaultCompany.SuppressTitles = rst.Fields("blnSuppressTitles").Value
                End If


                If IsDBNull(rst.Fields("blnShowHolidayPay").Value) Then
                    pobjDefaultCompany.ShowHolidayPay = False
                Else
                    pobjDefaultCompany.ShowHolidayPay = rst.Fields("blnShowHolidayPay").Value
                End If


                If IsDBNull(rst.Fields("blnShowHolidayCredits").Value) Then
                    pobjDefaultCompany.ShowHolidayCredits = False
                Else
                    pobjDefaultCompany.ShowHolidayCredits = rst.Fields("blnShowHolidayCredits").Value
                End If


                If IsDBNull(rst.Fields("blnShowEmployersPension").Value) Then
                    pobjDefaultCompany.ShowEmployersPension = False
                Else
                    pobjDefaultCompany.ShowEmployersPension = rst.Fields("blnShowEmployersPension").Value
                End If


                If IsDBNull(rst.Fields("blnPageThrowSections").Value) Then
                    pobjDefaultCompany.PageThrowSections = False
                Else
                    pobjDefaultCompany.PageThrowSections = rst.Fields("blnPageThrowSections").Value
                End If


                If IsDBNull(rst.Fields("blnSupressSupercededP11").Value) Then
                    pobjDefaultCompany.SupressSupercededP11 = False
                Else
                    pobjDefaultCompany.SupressSupercededP11 = rst.Fields("blnSupressSupercededP11").Value
                End If


                If IsDBNull(rst.Fields("blnSuppressTitleShading").Value) Then
                    pobjDefaultCompany.SuppressTitleShading = False
                Else
                    pobjDefaultCompany.SuppressTitleShading = rst.Fields("blnSuppressTitleShading").Value
                End If


                If IsDBNull(rst.Fields("blnShowEeCostIRRem").Value) Then
                    pobjDefaultCompany.ShowEeCostIRRem = False
                Else
                    pobjDefaultCompany.ShowEeCostIRRem = rst.Fields("blnShowEeCostIRRem").Value
                End If


                If IsDBNull(rst.Fields("blnShowAddressOnPayrollLabels").Value) Then
                    pobjDefaultCompany.ShowAddressOnPayrollLabels = False
                Else
                    pobjDefaultCompany.ShowAddressOnPayrollLabels = rst.Fields("blnShowAddressOnPayrollLabels").Value
                End If


                If IsDBNull(rst.Fields("blnCalcAuditNINetRebate").Value) Then
                    pobjDefaultCompany.CalcAuditNINetRebate = False
                Else
                    pobjDefaultCompany.CalcAuditNINetRebate = rst.Fields("blnCalcAuditNINetRebate").Value
                End If


                ' strGLCode is copied as text. The company, division, department, location and
                ' event lengths and positions that follow are separate lng columns, each -1 when
                ' NULL.
                If IsDBNull(rst.Fields("strGLCode").Value) Then
                    pobjDefaultCompany.GLCode = ""
                Else
                    pobjDefaultCompany.GLCode = rst.Fields("strGLCode").Value
                End If


                ' Each of the five length columns is read independently. If one is NULL, only that
                ' property becomes -1, and the others keep their stored values.
                If IsDBNull(rst.Fields("lngGLCodeCompanyLength").Value) Then
                    pobjDefaultCompany.GLCodeCompanyLength = -1
                Else
                    pobjDefaultCompany.GLCodeCompanyLength = rst.Fields("lngGLCodeCompanyLength").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeDivisionLength").Value) Then
                    pobjDefaultCompany.GLCodeDivisionLength = -1
                Else
                    pobjDefaultCompany.GLCodeDivisionLength = rst.Fields("lngGLCodeDivisionLength").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeDepartmentLength").Value) Then
                    pobjDefaultCompany.GLCodeDepartmentLength = -1
                Else
                    pobjDefaultCompany.GLCodeDepartmentLength = rst.Fields("lngGLCodeDepartmentLength").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeLocationLength").Value) Then
                    pobjDefaultCompany.GLCodeLocationLength = -1
                Else
                    pobjDefaultCompany.GLCodeLocationLength = rst.Fields("lngGLCodeLocationLength").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeEventLength").Value) Then
                    pobjDefaultCompany.GLCodeEventLength = -1
                Else
                    pobjDefaultCompany.GLCodeEventLength = rst.Fields("lngGLCodeEventLength").Value
                End If


                ' The position columns mirror the length columns, one per GL code part. No check
                ' is made here that a position and its length fit inside the stored GL code.
                If IsDBNull(rst.Fields("lngGLCodeCompanyPosition").Value) Then
                    pobjDefaultCompany.GLCodeCompanyPosition = -1
                Else
                    pobjDefaultCompany.GLCodeCompanyPosition = rst.Fields("lngGLCodeCompanyPosition").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeDivisionPosition").Value) Then
                    pobjDefaultCompany.GLCodeDivisionPosition = -1
                Else
                    pobjDefaultCompany.GLCodeDivisionPosition = rst.Fields("lngGLCodeDivisionPosition").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeDepartmentPosition").Value) Then
                    pobjDefaultCompany.GLCodeDepartmentPosition = -1
                Else
                    pobjDefaultCompany.GLCodeDepartmentPosition = rst.Fields("lngGLCodeDepartmentPosition").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeLocationPosition").Value) Then
                    pobjDefaultCompany.GLCodeLocationPosition = -1
                Else
                    pobjDefaultCompany.GLCodeLocationPosition = rst.Fields("lngGLCodeLocationPosition").Value
                End If


                If IsDBNull(rst.Fields("lngGLCodeEventPosition").Value) Then
                    pobjDefaultCompany.GLCodeEventPosition = -1
                Else
                    pobjDefaultCompany.GLCodeEventPosition = rst.Fields("lngGLCodeEventPosition").Value
                End If


                ' Every dtm column takes #1/1/1800# when NULL. The literal uses month/day/year
                ' order, so it always means 1 January 1800, whatever the machine's locale.
                If IsDBNull(rst.Fields("dtmFirstWeeklyPayslipDate").Value) Then
                    pobjDefaultCompany.FirstWeeklyPayslipDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstWeeklyPayslipDate = rst.Fields("dtmFirstWeeklyPayslipDate").Value
                End If

                ' The payslip date and pay period end date come as a pair for each frequency:
                ' weekly, two-weekly, four-weekly and monthly. Each date in a pair is defaulted
                ' separately, so one may be NULL while the other is real.
                If IsDBNull(rst.Fields("dtmFirstWeeklyPayPeriodEndDate").Value) Then
                    pobjDefaultCompany.FirstWeeklyPayPeriodEndDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstWeeklyPayPeriodEndDate = rst.Fields("dtmFirstWeeklyPayPeriodEndDate").Value
                End If


                If IsDBNull(rst.Fields("dtmFirstTwoWeeklyPayslipDate").Value) Then
                    pobjDefaultCompany.FirstTwoWeeklyPayslipDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstTwoWeeklyPayslipDate = rst.Fields("dtmFirstTwoWeeklyPayslipDate").Value
                End If

                If IsDBNull(rst.Fields("dtmFirstTwoWeeklyPayPeriodEndDate").Value) Then
                    pobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstTwoWeeklyPayPeriodEndDate = rst.Fields("dtmFirstTwoWeeklyPayPeriodEndDate").Value
                End If


                If IsDBNull(rst.Fields("dtmFirstFourWeeklyPayslipDate").Value) Then
                    pobjDefaultCompany.FirstFourWeeklyPayslipDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstFourWeeklyPayslipDate = rst.Fields("dtmFirstFourWeeklyPayslipDate").Value
                End If

                If IsDBNull(rst.Fields("dtmFirstFourWeeklyPayPeriodEndDate").Value) Then
                    pobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstFourWeeklyPayPeriodEndDate = rst.Fields("dtmFirstFourWeeklyPayPeriodEndDate").Value
                End If

                If IsDBNull(rst.Fields("dtmFirstMonthlyPayslipDate").Value) Then
                    pobjDefaultCompany.FirstMonthlyPayslipDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstMonthlyPayslipDate = rst.Fields("dtmFirstMonthlyPayslipDate").Value
                End If

                If IsDBNull(rst.Fields("dtmFirstMonthlyPayPeriodEndDate").Value) Then
                    pobjDefaultCompany.FirstMonthlyPayPeriodEndDate = #1/1/1800#
                Else
                    pobjDefaultCompany.FirstMonthlyPayPeriodEndDate = rst.Fields("dtmFirstMonthlyPayPeriodEndDate").Value
                End If


                ' lngFKTaxDistrict is loaded separately from the strTaxDistrict text read earlier.
                ' Both are kept, and they are not compared with each other.
                If IsDBNull(rst.Fields("lngFKTaxDistrict").Value) Then
                    pobjDefaultCompany.FKTaxDistrict = -1
                Else
                    pobjDefaultCompany.FKTaxDistrict = rst.Fields("lngFKTaxDistrict").Value
                End If


                ' strCompanyGLCode is a separate text column from strGLCode, and it takes an empty
                ' string when NULL in the same way.
                If IsDBNull(rst.Fields("strCompanyGLCode").Value) Then
                    pobjDefaultCompany.CompanyGLCode = ""
                Else
                    pobjDefaultCompany.CompanyGLCode = rst.Fields("strCompanyGLCode").Value
                End If


                ' DateOfEachMonth, WeekNumberOfMonth and DayOfWeek are each -1 when NULL. Stored
                ' values pass through unchanged, with no range check, so a stored 0 or 31 reaches
                ' the property as is.
                If IsDBNull(rst.Fields("lngDateOfEachMonth").Value) Then
                    pobjDefaultCompany.DateOfEachMonth = -1
                Else
                    pobjDefaultCompany.DateOfEachMonth = rst.Fields("lngDateOfEachMonth").Value
                End If

                If IsDBNull(rst.Fields("lngWeekNumberOfMonth").Value) Then
                    pobjDefaultCompany.WeekNumberOfMonth = -1
                Else
                    pobjDefaultCompany.WeekNumberOfMonth = rst.Fields("lngWeekNumberOfMonth").Value
                End If

                If IsDBNull(rst.Fields("lngDayOfWeek").Value) Then
                    pobjDefaultCompany.DayOfWeek = -1
                Else
                    pobjDefaultCompany.DayOfWeek = rst.Fields("lngDayOfWeek").Value
                End If


                ' The CHAPS, year-to-date, BACS list and ERNI flags below keep the False-on-NULL
                ' rule used by all bln columns.
                If IsDBNull(rst.Fields("blnCHAPSAdviceIndicator").Value) Then
                    pobjDefaultCompany.CHAPSAdviceIndicator = False
                Else
                    pobjDefaultCompany.CHAPSAdviceIndicator = rst.Fields("blnCHAPSAdviceIndicator").Value
                End If


                If IsDBNull(rst.Fields("blnYTDIRRem").Value) Then
                    pobjDefaultCompany.YTDIRRem = False
                Else
                    pobjDefaultCompany.YTDIRRem = rst.Fields("blnYTDIRRem").Value
                End If


                If IsDBNull(rst.Fields("blnWindowedOHPZ1").Value) Then
                    pobjDefaultCompany.WindowedOHPZ1 = False
                Else
                    pobjDefaultCompany.WindowedOHPZ1 = rst.Fields("blnWindowedOHPZ1").Value
                End If


                If IsDBNull(rst.Fields("blnBACSListDates").Value) Then
                    pobjDefaultCompany.BACSListDates = False
                Else
                    pobjDefaultCompany.BACSListDates = rst.Fields("blnBACSListDates").Value
                End If


                If IsDBNull(rst.Fields("blnShowERNI").Value) Then
                    pobjDefaultCompany.ShowERNI = False
                Else
                    pobjDefaultCompany.ShowERNI = rst.Fields("blnShowERNI").Value
                End If


                ' BasicPayAdjustment is a lng column, so NULL gives -1, even though it sits among
                ' Boolean flags.
                If IsDBNull(rst.Fields("lngBasicPayAdjustment").Value) Then
                    pobjDefaultCompany.BasicPayAdjustment = -1
                Else
                    pobjDefaultCompany.BasicPayAdjustment = rst.Fields("lngBasicPayAdjustment").Value
                End If


                If IsDBNull(rst.Fields("blnThreePartP45Stat").Value) Then
                    pobjDefaultCompany.ThreePartP45Stat = False
                Else
                    pobjDefaultCompany.ThreePartP45Stat = rst.Fields("blnThreePartP45Stat").Value
                End If


                If IsDBNull(rst.Fields("blnExcludeOnHold").Value) Then
                    pobjDefaultCompany.ExcludeOnHold = False
                Else
                    pobjDefaultCompany.ExcludeOnHold = rst.Fields("blnExcludeOnHold").Value
                End If


                If IsDBNull(rst.Fields("blnDEOFormat").Value) Then
                    pobjDefaultCompany.DEOFormat = False
                Else
                    pobjDefaultCompany.DEOFormat = rst.Fields("blnDEOFormat").Value
                End If


                If IsDBNull(rst.Fields("blnEmailPayslipToEmp").Value) Then
                    pobjDefaultCompany.EmailPayslipToEmp = False
                Else
                    pobjDefaultCompany.EmailPayslipToEmp = rst.Fields("blnEmailPayslipToEmp").Value
                End If


                If IsDBNull(rst.Fields("blnSalaried").Value) Then
                    pobjDefaultCompany.Salaried = False
                Else
                    pobjDefaultCompany.Salaried = rst.Fields("blnSalaried").Value
                End If


                If IsDBNull(rst.Fields("blnIrregularPayment").Value) Then
                    pobjDefaultCompany.IrregularPayment = False
                Else
                    pobjDefaultCompany.IrregularPayment = rst.Fields("blnIrregularPayment").Value
                End If


                ' strNormalHoursWorked is text and becomes an empty string on NULL. StdHours, read
                ' further down, is a double and becomes 0 on NULL.
                If IsDBNull(rst.Fields("strNormalHoursWorked").Value) Then
                    pobjDefaultCompany.NormalHoursWorked = ""
                Else
                    pobjDefaultCompany.NormalHoursWorked = rst.Fields("strNormalHoursWorked").Value
                End If


                If IsDBNull(rst.Fields("blnHolidayHours").Value) Then
                    pobjDefaultCompany.HolidayHours = False
                Else
                    pobjDefaultCompany.HolidayHours = rst.Fields("blnHolidayHours").Value
                End If


                ' HolsAllowance is a dbl column, so NULL gives 0 under the numeric rule for
                ' doubles, not -1.
                If IsDBNull(rst.Fields("dblHolsAllowance").Value) Then
                    pobjDefaultCompany.HolsAllowance = 0
                Else
                    pobjDefaultCompany.HolsAllowance = rst.Fields("dblHolsAllowance").Value
                End If


                ' FKLUPaymentMethod and FKLUPensionSchemeType are lng lookup keys, so each is -1
                ' when NULL.
                If IsDBNull(rst.Fields("lngFKLUPaymentMethod").Value) Then
                    pobjDefaultCompany.FKLUPaymentMethod = -1
                Else
                    pobjDefaultCompany.FKLUPaymentMethod = rst.Fields("lngFKLUPaymentMethod").Value
                End If


                ' PayRate and StdHours are both dbl columns. Each is 0 when NULL, so a NULL rate
                ' and a stored rate of zero give the same value.
                If IsDBNull(rst.Fields("dblPayRate").Value) Then
                    pobjDefaultCompany.PayRate = 0
                Else
                    pobjDefaultCompany.PayRate = rst.Fields("dblPayRate").Value
                End If


                If IsDBNull(rst.Fields("dblStdHours").Value) Then
                    pobjDefaultCompany.StdHours = 0
                Else
                    pobjDefaultCompany.StdHours = rst.Fields("dblStdHours").Value
                End If


                If IsDBNull(rst.Fields("lngFKLUPensionSchemeType").Value) Then
                    pobjDefaultCompany.FKLUPensionSchemeType = -1
                Else
                    pobjDefaultCompany.FKLUPensionSchemeType = rst.Fields("lngFKLUPensionSchemeType").Value
                End If


                ' The flags from here down to P11DDue are bln columns, each False when NULL.
                If IsDBNull(rst.Fields("blnFreeOfTaxPayments").Value) Then
                    pobjDefaultCompany.FreeOfTaxPayments = False
                Else
                    pobjDefaultCompany.FreeOfTaxPayments = rst.Fields("blnFreeOfTaxPayments").Value
                End If


                If IsDBNull(rst.Fields("blnExpensesorBenefits").Value) Then
                    pobjDefaultCompany.ExpensesorBenefits = False
                Else
                    pobjDefaultCompany.ExpensesorBenefits = rst.Fields("blnExpensesorBenefits").Value
                End If


                If IsDBNull(rst.Fields("blnEmpOutOfUK").Value) Then
                    pobjDefaultCompany.EmpOutOfUK = False
                Else
                    pobjDefaultCompany.EmpOutOfUK = rst.Fields("blnEmpOutOfUK").Value
                End If


                If IsDBNull(rst.Fields("blnEmpPaidtoThirdParty").Value) Then
                    pobjDefaultCompany.EmpPaidtoThirdParty = False
                Else
                    pobjDefaultCompany.EmpPaidtoThirdParty = rst.Fields("blnEmpPaidtoThirdParty").Value
                End If


                If IsDBNull(rst.Fields("blnServicePayments").Value) Then
                    pobjDefaultCompany.ServicePayments = False
                Else
                    pobjDefaultCompany.ServicePayments = rst.Fields("blnServicePayments").Value
                End If


                If IsDBNull(rst.Fields("blnP11DDue").Value) Then
                    pobjDefaultCompany.P11DDue = False
                Else
                    pobjDefaultCompany.P11DDue = rst.Fields("blnP11DDue").Value
                End If


                ' FKLUNICode keeps the -1 rule for lookup keys.
                If IsDBNull(rst.Fields("lngFKLUNICode").Value) Then
                    pobjDefaultCompany.FKLUNICode = -1
                Else
                    pobjDefaultCompany.FKLUNICode = rst.Fields("lngFKLUNICode").Value
                End If


                ' The HMRC payment flag and the two quarterly report texts are independent
                ' columns. A NULL text becomes an empty string whatever the flag holds.
                If IsDBNull(rst.Fields("blnHMRCPaymentQuarterly").Value) Then
                    pobjDefaultCompany.HMRCPaymentQuarterly = False
                Else
                    pobjDefaultCompany.HMRCPaymentQuarterly = rst.Fields("blnHMRCPaymentQuarterly").Value
                End If


                If IsDBNull(rst.Fields("strQuarterlyRptTextPayDirect").Value) Then
                    pobjDefaultCompany.QuarterlyRptTextPayDirect = ""
                Else
                    pobjDefaultCompany.QuarterlyRptTextPayDirect = rst.Fields("strQuarterlyRptTextPayDirect").Value
                End If


                If IsDBNull(rst.Fields("strQuarterlyRptTextNotPD").Value) Then
                    pobjDefaultCompany.QuarterlyRptTextNotPD = ""
                Else
                    pobjDefaultCompany.QuarterlyRptTextNotPD = rst.Fields("strQuarterlyRptTextNotPD").Value
                End If


                If IsDBNull(rst.Fields("blnPayDirect").Value) Then
                    pobjDefaultCompany.PayDirect = False
                Else
                    pobjDefaultCompany.PayDirect = rst.Fields("blnPayDirect").Value
                End If


                ' There is one postponement value per pay frequency (weekly, two-weekly,
                ' four-weekly, monthly), and each becomes -1 when NULL. No consistency between
                ' them is enforced here.
                If IsDBNull(rst.Fields("lngWeeklyPostponement").Value) Then
                    pobjDefaultCompany.WeeklyPostponement = -1
                Else
                    pobjDefaultCompany.WeeklyPostponement = rst.Fields("lngWeeklyPostponement").Value
                End If


                If IsDBNull(rst.Fields("lngTwoWeeklyPostponement").Value) Then
                    pobjDefaultCompany.TwoWeeklyPostponement = -1
                Else
                    pobjDefaultCompany.TwoWeeklyPostponement = rst.Fields("lngTwoWeeklyPostponement").Value
                End If


                If IsDBNull(rst.Fields("lngFourWeeklyPostponement").Value) Then
                    pobjDefaultCompany.FourWeeklyPostponement = -1
                Else
                    pobjDefaultCompany.FourWeeklyPostponement = rst.Fields("lngFourWeeklyPostponement").Value
                End If


                If IsDBNull(rst.Fields("lngMonthlyPostponement").Value) Then
                    pobjDefaultCompany.MonthlyPostponement = -1
                Else
                    pobjDefaultCompany.MonthlyPostponement = rst.Fields("lngMonthlyPostponement").Value
                End If


                ' AnnualTaxMonth and HMRCPayment are lng values defaulting to -1. No range check
                ' is applied to them.
                If IsDBNull(rst.Fields("lngAnnualTaxMonth").Value) Then
                    pobjDefaultCompany.AnnualTaxMonth = -1
                Else
                    pobjDefaultCompany.AnnualTaxMonth = rst.Fields("lngAnnualTaxMonth").Value
                End If


                If IsDBNull(rst.Fields("lngHMRCPayment").Value) Then
                    pobjDefaultCompany.HMRCPayment = -1
                Else
                    pobjDefaultCompany.HMRCPayment = rst.Fields("lngHMRCPayment").Value
                End If


                If IsDBNull(rst.Fields("blnOnePageCalcAuditReport").Value) Then
                    pobjDefaultCompany.OnePageCalcAuditReport = False
                Else
                    pobjDefaultCompany.OnePageCalcAuditReport = rst.Fields("blnOnePageCalcAuditReport").Value
                End If


                ' FKSection and EffectiveDateOption are lng columns, each -1 when NULL.
                If IsDBNull(rst.Fields("lngFKSection").Value) Then
                    pobjDefaultCompany.FKSection = -1
                Else
                    pobjDefaultCompany.FKSection = rst.Fields("lngFKSection").Value
                End If


                If IsDBNull(rst.Fields("lngEffectiveDateOption").Value) Then
                    pobjDefaultCompany.EffectiveDateOption = -1
                Else
                    pobjDefaultCompany.EffectiveDateOption = rst.Fields("lngEffectiveDateOption").Value
                End If


                ' The employee and company email subject and message texts are copied as stored.
                ' NULL becomes an empty string, and there is no trimming.
                If IsDBNull(rst.Fields("strEmailSubject").Value) Then
                    pobjDefaultCompany.EmailSubject = ""
                Else
                    pobjDefaultCompany.EmailSubject = rst.Fields("strEmailSubject").Value
                End If


                If IsDBNull(rst.Fields("strEmailMessage").Value) Then
                    pobjDefaultCompany.EmailMessage = ""
                Else
                    pobjDefaultCompany.EmailMessage = rst.Fields("strEmailMessage").Value
                End If


                If IsDBNull(rst.Fields("strCompanyEmailSubject").Value) Then
                    pobjDefaultCompany.CompanyEmailSubject = ""
                Else
                    pobjDefaultCompany.CompanyEmailSubject = rst.Fields("strCompanyEmailSubject").Value
                End If


                If IsDBNull(rst.Fields("strCompanyEmailMessage").Value) Then
                    pobjDefaultCompany.CompanyEmailMessage = ""
                Else
                    pobjDefaultCompany.CompanyEmailMessage = rst.Fields("strCompanyEmailMessage").Value
                End If


                ' The letter and insert texts (auto-enrolment, non-enrolment, postponement) are
                ' the last columns read for a row. Each becomes an empty string when NULL.
                If IsDBNull(rst.Fields("strAutoEnrolmentLetter").Value) Then
                    pobjDefaultCompany.AutoEnrolmentLetter = ""
                Else
                    pobjDefaultCompany.AutoEnrolmentLetter = rst.Fields("strAutoEnrolmentLetter").Value
                End If


                If IsDBNull(rst.Fields("strAutoEnrolmentInsert").Value) Then
                    pobjDefaultCompany.AutoEnrolmentInsert = ""
                Else
                    pobjDefaultCompany.AutoEnrolmentInsert = rst.Fields("strAutoEnrolmentInsert").Value
                End If


                If IsDBNull(rst.Fields("strNonEnrolmentLetter").Value) Then
                    pobjDefaultCompany.NonEnrolmentLetter = ""
                Else
                    pobjDefaultCompany.NonEnrolmentLetter = rst.Fields("strNonEnrolmentLetter").Value
                End If


                If IsDBNull(rst.Fields("strPostponementLetter").Value) Then
                    pobjDefaultCompany.PostponementLetter = ""
                Else
                    pobjDefaultCompany.PostponementLetter = rst.Fields("strPostponementLetter").Value
                End If

                ' Moving to the next row is what ends the loop. Without it, the same row would be
                ' added again forever. After the last row, EOF becomes True, and since the caller
                ' holds the same recordset object, it is left at EOF.
                rst.MoveNext()

            End While
            ' Only this local reference is dropped. The collection still holds every item added
            ' during the loop.
            pobjDefaultCompany = Nothing
            ' True is returned whenever the BOF test passed, after all rows have been copied.
            CopyRstToCollForDefaultCompany = True
        Else
            ' False is paired with an empty collection, which is still handed back through rcol
            ' below, not Nothing.
            CopyRstToCollForDefaultCompany = False
        End If
        ' This assignment runs on both normal paths. After a normal return, the caller always has
        ' a collection, possibly empty.
        rcol = rcolDefaultCompanys
        pobjDefaultCompany = Nothing
        rcolDefaultCompanys = Nothing
        ' Exit Function stops the normal path from falling through into the error handler below.
        Exit Function

modError:
        ' Only error 3265 is handled in place. Every other number falls through to the re-raise.
        Select Case Err.Number

            Case 3265 'Item cannot be found in the collection

                ' Resume Next continues with the statement after the one that raised. A single
                ' column missing from the recordset therefore does not stop the rest of the
                ' columns or rows from being copied.
                Resume Next

            Case Else

        End Select

        ' The source is compared case-insensitively by upper-casing both sides. It is rewritten to
        ' this method's name only when it equals the application title, so errors raised by ADO or
        ' the provider keep their own source.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL.CopyRstToCollForDefaultCompany"
        End If

        ' The error is re-raised with its original number and description for the caller to
        ' handle. Because rcol was never assigned on this path, the caller's collection is left
        ' unchanged.
        Call Err.Raise(Err.Number, Err.Source, Err.Description)

        ' Err.Raise transfers control out of the function, so this line is not reached after a
        ' raise.
        Exit Function

    End Function
End Class
