// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDefaultCompany : global::System.Data.DataSet {
        private tblDefaultCompanyDataTable tabletblDefaultCompany;

        public dstDefaultCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblDefaultCompanyDataTable tblDefaultCompany { get { return this.tabletblDefaultCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstDefaultCompany cln = ((dstDefaultCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblDefaultCompany = ((tblDefaultCompanyDataTable)(base.Tables["tblDefaultCompany"]));
            if ((this.tabletblDefaultCompany != null)) {
                this.tabletblDefaultCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDefaultCompany";
            this.tabletblDefaultCompany = new tblDefaultCompanyDataTable();
            base.Tables.Add(this.tabletblDefaultCompany);
        }

        public partial class tblDefaultCompanyDataTable {

            public tblDefaultCompanyDataTable() {
                this.TableName = "tblDefaultCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKDefaultCompanyColumn { get { return this.columnlngPKDefaultCompany; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn lngFKLUBACSFileFormatColumn { get { return this.columnlngFKLUBACSFileFormat; } }
            public global::System.Data.DataColumn lngFKLUCHAPSFileFormatColumn { get { return this.columnlngFKLUCHAPSFileFormat; } }
            public global::System.Data.DataColumn lngFKContactColumn { get { return this.columnlngFKContact; } }
            public global::System.Data.DataColumn lngFKPayslipReportColumn { get { return this.columnlngFKPayslipReport; } }
            public global::System.Data.DataColumn strTaxDistrictColumn { get { return this.columnstrTaxDistrict; } }
            public global::System.Data.DataColumn strAccountOfficeColumn { get { return this.columnstrAccountOffice; } }
            public global::System.Data.DataColumn blnShowBACSHeaderColumn { get { return this.columnblnShowBACSHeader; } }
            public global::System.Data.DataColumn lngNICMethodColumn { get { return this.columnlngNICMethod; } }
            public global::System.Data.DataColumn blnSEReliefColumn { get { return this.columnblnSERelief; } }
            public global::System.Data.DataColumn lngSchemeTypeColumn { get { return this.columnlngSchemeType; } }
            public global::System.Data.DataColumn blnDisplayForenamesColumn { get { return this.columnblnDisplayForenames; } }
            public global::System.Data.DataColumn lngStaffNoLengthColumn { get { return this.columnlngStaffNoLength; } }
            public global::System.Data.DataColumn lngCalculationTypeColumn { get { return this.columnlngCalculationType; } }
            public global::System.Data.DataColumn dblRoundingColumn { get { return this.columndblRounding; } }
            public global::System.Data.DataColumn blnPayifNoHoursColumn { get { return this.columnblnPayifNoHours; } }
            public global::System.Data.DataColumn blnSinglePayslipPerPageColumn { get { return this.columnblnSinglePayslipPerPage; } }
            public global::System.Data.DataColumn blnForenamesOnPayslipColumn { get { return this.columnblnForenamesOnPayslip; } }
            public global::System.Data.DataColumn blnShowPayMethodColumn { get { return this.columnblnShowPayMethod; } }
            public global::System.Data.DataColumn blnPrintZeroNetPayColumn { get { return this.columnblnPrintZeroNetPay; } }
            public global::System.Data.DataColumn blnPrintSecurityPayslipBoxesColumn { get { return this.columnblnPrintSecurityPayslipBoxes; } }
            public global::System.Data.DataColumn blnPrintSalutationColumn { get { return this.columnblnPrintSalutation; } }
            public global::System.Data.DataColumn blnSuppressTitlesColumn { get { return this.columnblnSuppressTitles; } }
            public global::System.Data.DataColumn blnShowHolidayPayColumn { get { return this.columnblnShowHolidayPay; } }
            public global::System.Data.DataColumn blnShowHolidayCreditsColumn { get { return this.columnblnShowHolidayCredits; } }
            public global::System.Data.DataColumn blnShowEmployersPensionColumn { get { return this.columnblnShowEmployersPension; } }
            public global::System.Data.DataColumn blnPageThrowSectionsColumn { get { return this.columnblnPageThrowSections; } }
            public global::System.Data.DataColumn blnSupressSupercededP11Column { get { return this.columnblnSupressSupercededP11; } }
            public global::System.Data.DataColumn blnSuppressTitleShadingColumn { get { return this.columnblnSuppressTitleShading; } }
            public global::System.Data.DataColumn blnShowEeCostIRRemColumn { get { return this.columnblnShowEeCostIRRem; } }
            public global::System.Data.DataColumn blnShowAddressOnPayrollLabelsColumn { get { return this.columnblnShowAddressOnPayrollLabels; } }
            public global::System.Data.DataColumn blnCalcAuditNINetRebateColumn { get { return this.columnblnCalcAuditNINetRebate; } }
            public global::System.Data.DataColumn strGLCodeColumn { get { return this.columnstrGLCode; } }
            public global::System.Data.DataColumn lngGLCodeCompanyLengthColumn { get { return this.columnlngGLCodeCompanyLength; } }
            public global::System.Data.DataColumn lngGLCodeDivisionLengthColumn { get { return this.columnlngGLCodeDivisionLength; } }
            public global::System.Data.DataColumn lngGLCodeDepartmentLengthColumn { get { return this.columnlngGLCodeDepartmentLength; } }
            public global::System.Data.DataColumn lngGLCodeLocationLengthColumn { get { return this.columnlngGLCodeLocationLength; } }
            public global::System.Data.DataColumn lngGLCodeEventLengthColumn { get { return this.columnlngGLCodeEventLength; } }
            public global::System.Data.DataColumn lngGLCodeCompanyPositionColumn { get { return this.columnlngGLCodeCompanyPosition; } }
            public global::System.Data.DataColumn lngGLCodeDivisionPositionColumn { get { return this.columnlngGLCodeDivisionPosition; } }
            public global::System.Data.DataColumn lngGLCodeDepartmentPositionColumn { get { return this.columnlngGLCodeDepartmentPosition; } }
            public global::System.Data.DataColumn lngGLCodeLocationPositionColumn { get { return this.columnlngGLCodeLocationPosition; } }
            public global::System.Data.DataColumn lngGLCodeEventPositionColumn { get { return this.columnlngGLCodeEventPosition; } }
            public global::System.Data.DataColumn dtmFirstWeeklyPayslipDateColumn { get { return this.columndtmFirstWeeklyPayslipDate; } }
            public global::System.Data.DataColumn dtmFirstWeeklyPayPeriodEndDateColumn { get { return this.columndtmFirstWeeklyPayPeriodEndDate; } }
            public global::System.Data.DataColumn dtmFirstTwoWeeklyPayslipDateColumn { get { return this.columndtmFirstTwoWeeklyPayslipDate; } }
            public global::System.Data.DataColumn dtmFirstTwoWeeklyPayPeriodEndDateColumn { get { return this.columndtmFirstTwoWeeklyPayPeriodEndDate; } }
            public global::System.Data.DataColumn dtmFirstFourWeeklyPayslipDateColumn { get { return this.columndtmFirstFourWeeklyPayslipDate; } }
            public global::System.Data.DataColumn dtmFirstFourWeeklyPayPeriodEndDateColumn { get { return this.columndtmFirstFourWeeklyPayPeriodEndDate; } }
            public global::System.Data.DataColumn dtmFirstMonthlyPayslipDateColumn { get { return this.columndtmFirstMonthlyPayslipDate; } }
            public global::System.Data.DataColumn dtmFirstMonthlyPayPeriodEndDateColumn { get { return this.columndtmFirstMonthlyPayPeriodEndDate; } }
            public global::System.Data.DataColumn lngFKTaxDistrictColumn { get { return this.columnlngFKTaxDistrict; } }
            public global::System.Data.DataColumn strCompanyGLCodeColumn { get { return this.columnstrCompanyGLCode; } }
            public global::System.Data.DataColumn lngDateOfEachMonthColumn { get { return this.columnlngDateOfEachMonth; } }
            public global::System.Data.DataColumn lngWeekNumberOfMonthColumn { get { return this.columnlngWeekNumberOfMonth; } }
            public global::System.Data.DataColumn lngDayOfWeekColumn { get { return this.columnlngDayOfWeek; } }
            public global::System.Data.DataColumn blnCHAPSAdviceIndicatorColumn { get { return this.columnblnCHAPSAdviceIndicator; } }
            public global::System.Data.DataColumn blnYTDIRRemColumn { get { return this.columnblnYTDIRRem; } }
            public global::System.Data.DataColumn blnWindowedOHPZ1Column { get { return this.columnblnWindowedOHPZ1; } }
            public global::System.Data.DataColumn blnBACSListDatesColumn { get { return this.columnblnBACSListDates; } }
            public global::System.Data.DataColumn blnShowERNIColumn { get { return this.columnblnShowERNI; } }
            public global::System.Data.DataColumn lngBasicPayAdjustmentColumn { get { return this.columnlngBasicPayAdjustment; } }
            public global::System.Data.DataColumn blnThreePartP45StatColumn { get { return this.columnblnThreePartP45Stat; } }
            public global::System.Data.DataColumn blnExcludeOnHoldColumn { get { return this.columnblnExcludeOnHold; } }
            public global::System.Data.DataColumn blnDEOFormatColumn { get { return this.columnblnDEOFormat; } }
            public global::System.Data.DataColumn blnEmailPayslipToEmpColumn { get { return this.columnblnEmailPayslipToEmp; } }
            public global::System.Data.DataColumn blnSalariedColumn { get { return this.columnblnSalaried; } }
            public global::System.Data.DataColumn blnIrregularPaymentColumn { get { return this.columnblnIrregularPayment; } }
            public global::System.Data.DataColumn strNormalHoursWorkedColumn { get { return this.columnstrNormalHoursWorked; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn dblHolsAllowanceColumn { get { return this.columndblHolsAllowance; } }
            public global::System.Data.DataColumn lngFKLUPaymentMethodColumn { get { return this.columnlngFKLUPaymentMethod; } }
            public global::System.Data.DataColumn dblPayRateColumn { get { return this.columndblPayRate; } }
            public global::System.Data.DataColumn dblStdHoursColumn { get { return this.columndblStdHours; } }
            public global::System.Data.DataColumn lngFKLUPensionSchemeTypeColumn { get { return this.columnlngFKLUPensionSchemeType; } }
            public global::System.Data.DataColumn blnFreeOfTaxPaymentsColumn { get { return this.columnblnFreeOfTaxPayments; } }
            public global::System.Data.DataColumn blnExpensesorBenefitsColumn { get { return this.columnblnExpensesorBenefits; } }
            public global::System.Data.DataColumn blnEmpOutOfUKColumn { get { return this.columnblnEmpOutOfUK; } }
            public global::System.Data.DataColumn blnEmpPaidtoThirdPartyColumn { get { return this.columnblnEmpPaidtoThirdParty; } }
            public global::System.Data.DataColumn blnServicePaymentsColumn { get { return this.columnblnServicePayments; } }
            public global::System.Data.DataColumn blnP11DDueColumn { get { return this.columnblnP11DDue; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn blnHMRCPaymentQuarterlyColumn { get { return this.columnblnHMRCPaymentQuarterly; } }
            public global::System.Data.DataColumn strQuarterlyRptTextPayDirectColumn { get { return this.columnstrQuarterlyRptTextPayDirect; } }
            public global::System.Data.DataColumn strQuarterlyRptTextNotPDColumn { get { return this.columnstrQuarterlyRptTextNotPD; } }
            public global::System.Data.DataColumn blnPayDirectColumn { get { return this.columnblnPayDirect; } }
            public global::System.Data.DataColumn lngWeeklyPostponementColumn { get { return this.columnlngWeeklyPostponement; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementColumn { get { return this.columnlngTwoWeeklyPostponement; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementColumn { get { return this.columnlngFourWeeklyPostponement; } }
            public global::System.Data.DataColumn lngMonthlyPostponementColumn { get { return this.columnlngMonthlyPostponement; } }
            public global::System.Data.DataColumn lngAnnualTaxMonthColumn { get { return this.columnlngAnnualTaxMonth; } }
            public global::System.Data.DataColumn lngHMRCPaymentColumn { get { return this.columnlngHMRCPayment; } }
            public global::System.Data.DataColumn blnOnePageCalcAuditReportColumn { get { return this.columnblnOnePageCalcAuditReport; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn lngEffectiveDateOptionColumn { get { return this.columnlngEffectiveDateOption; } }
            public global::System.Data.DataColumn strEmailSubjectColumn { get { return this.columnstrEmailSubject; } }
            public global::System.Data.DataColumn strEmailMessageColumn { get { return this.columnstrEmailMessage; } }
            public global::System.Data.DataColumn strCompanyEmailSubjectColumn { get { return this.columnstrCompanyEmailSubject; } }
            public global::System.Data.DataColumn strCompanyEmailMessageColumn { get { return this.columnstrCompanyEmailMessage; } }
            public global::System.Data.DataColumn strAutoEnrolmentLetterColumn { get { return this.columnstrAutoEnrolmentLetter; } }
            public global::System.Data.DataColumn strAutoEnrolmentInsertColumn { get { return this.columnstrAutoEnrolmentInsert; } }
            public global::System.Data.DataColumn strNonEnrolmentLetterColumn { get { return this.columnstrNonEnrolmentLetter; } }
            public global::System.Data.DataColumn strPostponementLetterColumn { get { return this.columnstrPostponementLetter; } }
            public global::System.Data.DataColumn lngenmMonthlyPayslipDateSettingColumn { get { return this.columnlngenmMonthlyPayslipDateSetting; } }

            public int Count { get { return this.Rows.Count; } }

            public tblDefaultCompanyRow this[int index] { get { return ((tblDefaultCompanyRow)(this.Rows[index])); } }

            public event tblDefaultCompanyRowChangeEventHandler tblDefaultCompanyRowChanging;

            public event tblDefaultCompanyRowChangeEventHandler tblDefaultCompanyRowChanged;
        }

        public partial class tblDefaultCompanyRow : global::System.Data.DataRow {
            private tblDefaultCompanyDataTable tabletblDefaultCompany;

            internal tblDefaultCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblDefaultCompany = ((tblDefaultCompanyDataTable)(this.Table)); }

            public int lngPKDefaultCompany {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngPKDefaultCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKDefaultCompany' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngPKDefaultCompanyColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKBankAccountColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKLUPayFrequencyColumn] = value; }
            }

            public int lngFKLUBACSFileFormat {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKLUBACSFileFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUBACSFileFormat' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKLUBACSFileFormatColumn] = value; }
            }

            public int lngFKLUCHAPSFileFormat {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKLUCHAPSFileFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUCHAPSFileFormat' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKLUCHAPSFileFormatColumn] = value; }
            }

            public int lngFKContact {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKContact' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKContactColumn] = value; }
            }

            public int lngFKPayslipReport {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKPayslipReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayslipReport' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKPayslipReportColumn] = value; }
            }

            public string strTaxDistrict {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxDistrict' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strTaxDistrictColumn] = value; }
            }

            public string strAccountOffice {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strAccountOfficeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountOffice' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strAccountOfficeColumn] = value; }
            }

            public bool blnShowBACSHeader {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowBACSHeaderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowBACSHeader' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowBACSHeaderColumn] = value; }
            }

            public int lngNICMethod {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngNICMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNICMethod' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngNICMethodColumn] = value; }
            }

            public bool blnSERelief {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnSEReliefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSERelief' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnSEReliefColumn] = value; }
            }

            public int lngSchemeType {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSchemeType' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngSchemeTypeColumn] = value; }
            }

            public bool blnDisplayForenames {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnDisplayForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisplayForenames' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnDisplayForenamesColumn] = value; }
            }

            public int lngStaffNoLength {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngStaffNoLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStaffNoLength' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngStaffNoLengthColumn] = value; }
            }

            public int lngCalculationType {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngCalculationTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCalculationType' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngCalculationTypeColumn] = value; }
            }

            public double dblRounding {
                get {
                    try { return ((double)(this[this.tabletblDefaultCompany.dblRoundingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRounding' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dblRoundingColumn] = value; }
            }

            public bool blnPayifNoHours {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnPayifNoHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayifNoHours' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnPayifNoHoursColumn] = value; }
            }

            public bool blnSinglePayslipPerPage {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnSinglePayslipPerPageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSinglePayslipPerPage' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnSinglePayslipPerPageColumn] = value; }
            }

            public bool blnForenamesOnPayslip {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnForenamesOnPayslipColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForenamesOnPayslip' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnForenamesOnPayslipColumn] = value; }
            }

            public bool blnShowPayMethod {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowPayMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowPayMethod' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowPayMethodColumn] = value; }
            }

            public bool blnPrintZeroNetPay {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnPrintZeroNetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintZeroNetPay' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnPrintZeroNetPayColumn] = value; }
            }

            public bool blnPrintSecurityPayslipBoxes {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnPrintSecurityPayslipBoxesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintSecurityPayslipBoxes' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnPrintSecurityPayslipBoxesColumn] = value; }
            }

            public bool blnPrintSalutation {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnPrintSalutationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrintSalutation' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnPrintSalutationColumn] = value; }
            }

            public bool blnSuppressTitles {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnSuppressTitlesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressTitles' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnSuppressTitlesColumn] = value; }
            }

            public bool blnShowHolidayPay {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowHolidayPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowHolidayPay' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowHolidayPayColumn] = value; }
            }

            public bool blnShowHolidayCredits {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowHolidayCredits' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowHolidayCreditsColumn] = value; }
            }

            public bool blnShowEmployersPension {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowEmployersPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowEmployersPension' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowEmployersPensionColumn] = value; }
            }

            public bool blnPageThrowSections {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnPageThrowSectionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPageThrowSections' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnPageThrowSectionsColumn] = value; }
            }

            public bool blnSupressSupercededP11 {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnSupressSupercededP11Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSupressSupercededP11' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnSupressSupercededP11Column] = value; }
            }

            public bool blnSuppressTitleShading {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnSuppressTitleShadingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSuppressTitleShading' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnSuppressTitleShadingColumn] = value; }
            }

            public bool blnShowEeCostIRRem {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowEeCostIRRemColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowEeCostIRRem' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowEeCostIRRemColumn] = value; }
            }

            public bool blnShowAddressOnPayrollLabels {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowAddressOnPayrollLabelsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowAddressOnPayrollLabels' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowAddressOnPayrollLabelsColumn] = value; }
            }

            public bool blnCalcAuditNINetRebate {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnCalcAuditNINetRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCalcAuditNINetRebate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnCalcAuditNINetRebateColumn] = value; }
            }

            public string strGLCode {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGLCode' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strGLCodeColumn] = value; }
            }

            public int lngGLCodeCompanyLength {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeCompanyLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeCompanyLength' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeCompanyLengthColumn] = value; }
            }

            public int lngGLCodeDivisionLength {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeDivisionLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDivisionLength' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeDivisionLengthColumn] = value; }
            }

            public int lngGLCodeDepartmentLength {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeDepartmentLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDepartmentLength' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeDepartmentLengthColumn] = value; }
            }

            public int lngGLCodeLocationLength {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeLocationLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeLocationLength' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeLocationLengthColumn] = value; }
            }

            public int lngGLCodeEventLength {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeEventLengthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeEventLength' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeEventLengthColumn] = value; }
            }

            public int lngGLCodeCompanyPosition {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeCompanyPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeCompanyPosition' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeCompanyPositionColumn] = value; }
            }

            public int lngGLCodeDivisionPosition {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeDivisionPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDivisionPosition' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeDivisionPositionColumn] = value; }
            }

            public int lngGLCodeDepartmentPosition {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeDepartmentPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeDepartmentPosition' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeDepartmentPositionColumn] = value; }
            }

            public int lngGLCodeLocationPosition {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeLocationPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeLocationPosition' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeLocationPositionColumn] = value; }
            }

            public int lngGLCodeEventPosition {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngGLCodeEventPositionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGLCodeEventPosition' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngGLCodeEventPositionColumn] = value; }
            }

            public global::System.DateTime dtmFirstWeeklyPayslipDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstWeeklyPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstWeeklyPayslipDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstWeeklyPayslipDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstWeeklyPayPeriodEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstWeeklyPayPeriodEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstWeeklyPayPeriodEndDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstWeeklyPayPeriodEndDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstTwoWeeklyPayslipDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstTwoWeeklyPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstTwoWeeklyPayslipDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstTwoWeeklyPayslipDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstTwoWeeklyPayPeriodEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstTwoWeeklyPayPeriodEndDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstFourWeeklyPayslipDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstFourWeeklyPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstFourWeeklyPayslipDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstFourWeeklyPayslipDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstFourWeeklyPayPeriodEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstFourWeeklyPayPeriodEndDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstMonthlyPayslipDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstMonthlyPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstMonthlyPayslipDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstMonthlyPayslipDateColumn] = value; }
            }

            public global::System.DateTime dtmFirstMonthlyPayPeriodEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblDefaultCompany.dtmFirstMonthlyPayPeriodEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFirstMonthlyPayPeriodEndDate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dtmFirstMonthlyPayPeriodEndDateColumn] = value; }
            }

            public int lngFKTaxDistrict {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKTaxDistrict' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKTaxDistrictColumn] = value; }
            }

            public string strCompanyGLCode {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strCompanyGLCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyGLCode' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strCompanyGLCodeColumn] = value; }
            }

            public int lngDateOfEachMonth {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngDateOfEachMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDateOfEachMonth' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngDateOfEachMonthColumn] = value; }
            }

            public int lngWeekNumberOfMonth {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngWeekNumberOfMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNumberOfMonth' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngWeekNumberOfMonthColumn] = value; }
            }

            public int lngDayOfWeek {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngDayOfWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDayOfWeek' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngDayOfWeekColumn] = value; }
            }

            public bool blnCHAPSAdviceIndicator {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnCHAPSAdviceIndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCHAPSAdviceIndicator' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnCHAPSAdviceIndicatorColumn] = value; }
            }

            public bool blnYTDIRRem {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnYTDIRRemColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnYTDIRRem' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnYTDIRRemColumn] = value; }
            }

            public bool blnWindowedOHPZ1 {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnWindowedOHPZ1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWindowedOHPZ1' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnWindowedOHPZ1Column] = value; }
            }

            public bool blnBACSListDates {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnBACSListDatesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSListDates' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnBACSListDatesColumn] = value; }
            }

            public bool blnShowERNI {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnShowERNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnShowERNI' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnShowERNIColumn] = value; }
            }

            public int lngBasicPayAdjustment {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngBasicPayAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicPayAdjustment' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngBasicPayAdjustmentColumn] = value; }
            }

            public bool blnThreePartP45Stat {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnThreePartP45StatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnThreePartP45Stat' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnThreePartP45StatColumn] = value; }
            }

            public bool blnExcludeOnHold {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnExcludeOnHoldColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExcludeOnHold' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnExcludeOnHoldColumn] = value; }
            }

            public bool blnDEOFormat {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnDEOFormatColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDEOFormat' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnDEOFormatColumn] = value; }
            }

            public bool blnEmailPayslipToEmp {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnEmailPayslipToEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmailPayslipToEmp' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnEmailPayslipToEmpColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnSalariedColumn] = value; }
            }

            public bool blnIrregularPayment {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnIrregularPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnIrregularPayment' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnIrregularPaymentColumn] = value; }
            }

            public string strNormalHoursWorked {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strNormalHoursWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNormalHoursWorked' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strNormalHoursWorkedColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnHolidayHoursColumn] = value; }
            }

            public double dblHolsAllowance {
                get {
                    try { return ((double)(this[this.tabletblDefaultCompany.dblHolsAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsAllowance' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dblHolsAllowanceColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKLUPaymentMethodColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tabletblDefaultCompany.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dblPayRateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tabletblDefaultCompany.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.dblStdHoursColumn] = value; }
            }

            public int lngFKLUPensionSchemeType {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKLUPensionSchemeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPensionSchemeType' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKLUPensionSchemeTypeColumn] = value; }
            }

            public bool blnFreeOfTaxPayments {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnFreeOfTaxPaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFreeOfTaxPayments' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnFreeOfTaxPaymentsColumn] = value; }
            }

            public bool blnExpensesorBenefits {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnExpensesorBenefitsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExpensesorBenefits' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnExpensesorBenefitsColumn] = value; }
            }

            public bool blnEmpOutOfUK {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnEmpOutOfUKColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpOutOfUK' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnEmpOutOfUKColumn] = value; }
            }

            public bool blnEmpPaidtoThirdParty {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnEmpPaidtoThirdPartyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpPaidtoThirdParty' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnEmpPaidtoThirdPartyColumn] = value; }
            }

            public bool blnServicePayments {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnServicePaymentsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnServicePayments' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnServicePaymentsColumn] = value; }
            }

            public bool blnP11DDue {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnP11DDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnP11DDue' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnP11DDueColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKLUNICodeColumn] = value; }
            }

            public bool blnHMRCPaymentQuarterly {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnHMRCPaymentQuarterlyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHMRCPaymentQuarterly' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnHMRCPaymentQuarterlyColumn] = value; }
            }

            public string strQuarterlyRptTextPayDirect {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strQuarterlyRptTextPayDirectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strQuarterlyRptTextPayDirect' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strQuarterlyRptTextPayDirectColumn] = value; }
            }

            public string strQuarterlyRptTextNotPD {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strQuarterlyRptTextNotPDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strQuarterlyRptTextNotPD' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strQuarterlyRptTextNotPDColumn] = value; }
            }

            public bool blnPayDirect {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnPayDirectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPayDirect' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnPayDirectColumn] = value; }
            }

            public int lngWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponement' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngWeeklyPostponementColumn] = value; }
            }

            public int lngTwoWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngTwoWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponement' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngTwoWeeklyPostponementColumn] = value; }
            }

            public int lngFourWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFourWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponement' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFourWeeklyPostponementColumn] = value; }
            }

            public int lngMonthlyPostponement {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngMonthlyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponement' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngMonthlyPostponementColumn] = value; }
            }

            public int lngAnnualTaxMonth {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngAnnualTaxMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAnnualTaxMonth' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngAnnualTaxMonthColumn] = value; }
            }

            public int lngHMRCPayment {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngHMRCPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHMRCPayment' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngHMRCPaymentColumn] = value; }
            }

            public bool blnOnePageCalcAuditReport {
                get {
                    try { return ((bool)(this[this.tabletblDefaultCompany.blnOnePageCalcAuditReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnOnePageCalcAuditReport' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.blnOnePageCalcAuditReportColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngFKSectionColumn] = value; }
            }

            public int lngEffectiveDateOption {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngEffectiveDateOptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEffectiveDateOption' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngEffectiveDateOptionColumn] = value; }
            }

            public string strEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailSubject' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strEmailSubjectColumn] = value; }
            }

            public string strEmailMessage {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailMessage' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strEmailMessageColumn] = value; }
            }

            public string strCompanyEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strCompanyEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmailSubject' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strCompanyEmailSubjectColumn] = value; }
            }

            public string strCompanyEmailMessage {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strCompanyEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmailMessage' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strCompanyEmailMessageColumn] = value; }
            }

            public string strAutoEnrolmentLetter {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strAutoEnrolmentLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentLetter' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strAutoEnrolmentLetterColumn] = value; }
            }

            public string strAutoEnrolmentInsert {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strAutoEnrolmentInsertColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentInsert' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strAutoEnrolmentInsertColumn] = value; }
            }

            public string strNonEnrolmentLetter {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strNonEnrolmentLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNonEnrolmentLetter' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strNonEnrolmentLetterColumn] = value; }
            }

            public string strPostponementLetter {
                get {
                    try { return ((string)(this[this.tabletblDefaultCompany.strPostponementLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostponementLetter' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.strPostponementLetterColumn] = value; }
            }

            public int lngenmMonthlyPayslipDateSetting {
                get {
                    try { return ((int)(this[this.tabletblDefaultCompany.lngenmMonthlyPayslipDateSettingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmMonthlyPayslipDateSetting' in table 'tblDefaultCompany' is DBNull.", e); }
                }
                set { this[this.tabletblDefaultCompany.lngenmMonthlyPayslipDateSettingColumn] = value; }
            }
        }

        public delegate void tblDefaultCompanyRowChangeEventHandler(object sender, tblDefaultCompanyRowChangeEvent e);

        public class tblDefaultCompanyRowChangeEvent : global::System.EventArgs {
            private tblDefaultCompanyRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public tblDefaultCompanyRowChangeEvent(tblDefaultCompanyRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public tblDefaultCompanyRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
