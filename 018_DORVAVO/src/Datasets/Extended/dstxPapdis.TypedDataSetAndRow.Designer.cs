// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPapdis : global::System.Data.DataSet {
        private vwPapdisDataTable tablevwPapdis;

        public dstxPapdis() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPapdisDataTable vwPapdis { get { return this.tablevwPapdis; } }

        public override global::System.Data.DataSet Clone() {
            dstxPapdis cln = ((dstxPapdis)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPapdis = ((vwPapdisDataTable)(base.Tables["vwPapdis"]));
            if ((this.tablevwPapdis != null)) {
                this.tablevwPapdis.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPapdis";
            this.tablevwPapdis = new vwPapdisDataTable();
            base.Tables.Add(this.tablevwPapdis);
        }

        public partial class vwPapdisDataTable {

            public vwPapdisDataTable() {
                this.TableName = "vwPapdis";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngPKLUTitleColumn { get { return this.columnlngPKLUTitle; } }
            public global::System.Data.DataColumn lngPKEmployeePensionFundColumn { get { return this.columnlngPKEmployeePensionFund; } }
            public global::System.Data.DataColumn lngPKPensionFundColumn { get { return this.columnlngPKPensionFund; } }
            public global::System.Data.DataColumn lngPKAEGroupColumn { get { return this.columnlngPKAEGroup; } }
            public global::System.Data.DataColumn lngPKPayPensionFundColumn { get { return this.columnlngPKPayPensionFund; } }
            public global::System.Data.DataColumn lngPKPayColumn { get { return this.columnlngPKPay; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }
            public global::System.Data.DataColumn lngPKAutoEnrolHistoryColumn { get { return this.columnlngPKAutoEnrolHistory; } }
            public global::System.Data.DataColumn lngPKLUPayrollStatusColumn { get { return this.columnlngPKLUPayrollStatus; } }
            public global::System.Data.DataColumn lngPKPaymentSourceColumn { get { return this.columnlngPKPaymentSource; } }
            public global::System.Data.DataColumn lngPKLUPayFrequencyColumn { get { return this.columnlngPKLUPayFrequency; } }
            public global::System.Data.DataColumn lngPKBeneficiaryTypeColumn { get { return this.columnlngPKBeneficiaryType; } }
            public global::System.Data.DataColumn lngPKBeneficiaryColumn { get { return this.columnlngPKBeneficiary; } }
            public global::System.Data.DataColumn strBeneficiaryColumn { get { return this.columnstrBeneficiary; } }
            public global::System.Data.DataColumn dtmDutyStartColumn { get { return this.columndtmDutyStart; } }
            public global::System.Data.DataColumn dtmThreeYearAnniversaryColumn { get { return this.columndtmThreeYearAnniversary; } }
            public global::System.Data.DataColumn blnPRPalignedToTaxperiodColumn { get { return this.columnblnPRPalignedToTaxperiod; } }
            public global::System.Data.DataColumn strTitleColumn { get { return this.columnstrTitle; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn strIRPRNumberColumn { get { return this.columnstrIRPRNumber; } }
            public global::System.Data.DataColumn dtmDOBColumn { get { return this.columndtmDOB; } }
            public global::System.Data.DataColumn lngGenderColumn { get { return this.columnlngGender; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn dtmLeaveDateColumn { get { return this.columndtmLeaveDate; } }
            public global::System.Data.DataColumn dtmJobholderOptOutColumn { get { return this.columndtmJobholderOptOut; } }
            public global::System.Data.DataColumn strAEGroupColumn { get { return this.columnstrAEGroup; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn strPayrollStatusColumn { get { return this.columnstrPayrollStatus; } }
            public global::System.Data.DataColumn strForeignCountryColumn { get { return this.columnstrForeignCountry; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn dtmJoinDateColumn { get { return this.columndtmJoinDate; } }
            public global::System.Data.DataColumn lngAECategoryColumn { get { return this.columnlngAECategory; } }
            public global::System.Data.DataColumn lngAutoEnrolTypeColumn { get { return this.columnlngAutoEnrolType; } }
            public global::System.Data.DataColumn dtmTypeDateColumn { get { return this.columndtmTypeDate; } }
            public global::System.Data.DataColumn dtmPertinentDateColumn { get { return this.columndtmPertinentDate; } }
            public global::System.Data.DataColumn lngenmLetterStatusColumn { get { return this.columnlngenmLetterStatus; } }
            public global::System.Data.DataColumn dtmWorkerPostponeDateColumn { get { return this.columndtmWorkerPostponeDate; } }
            public global::System.Data.DataColumn dtmEJPostponementDateColumn { get { return this.columndtmEJPostponementDate; } }
            public global::System.Data.DataColumn strOptoutRefColumn { get { return this.columnstrOptoutRef; } }
            public global::System.Data.DataColumn dblMPEEColumn { get { return this.columndblMPEE; } }
            public global::System.Data.DataColumn dblMPERColumn { get { return this.columndblMPER; } }
            public global::System.Data.DataColumn dblEePercentColumn { get { return this.columndblEePercent; } }
            public global::System.Data.DataColumn dblErPercentColumn { get { return this.columndblErPercent; } }
            public global::System.Data.DataColumn dblEmpAVCValueColumn { get { return this.columndblEmpAVCValue; } }
            public global::System.Data.DataColumn dblEEPerAVCValueColumn { get { return this.columndblEEPerAVCValue; } }
            public global::System.Data.DataColumn dblEePensionablePayColumn { get { return this.columndblEePensionablePay; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn strBeneficiaryTypeColumn { get { return this.columnstrBeneficiaryType; } }
            public global::System.Data.DataColumn blnAEPensionColumn { get { return this.columnblnAEPension; } }
            public global::System.Data.DataColumn blnNetPayArrangementColumn { get { return this.columnblnNetPayArrangement; } }
            public global::System.Data.DataColumn lngenmPRPDefinitionColumn { get { return this.columnlngenmPRPDefinition; } }
            public global::System.Data.DataColumn dtmPRPStartDateColumn { get { return this.columndtmPRPStartDate; } }
            public global::System.Data.DataColumn dtmPRPEndDateColumn { get { return this.columndtmPRPEndDate; } }
            public global::System.Data.DataColumn strSchemeRefColumn { get { return this.columnstrSchemeRef; } }
            public global::System.Data.DataColumn dblQualifyingEarningsColumn { get { return this.columndblQualifyingEarnings; } }
            public global::System.Data.DataColumn blnSalariedColumn { get { return this.columnblnSalaried; } }
            public global::System.Data.DataColumn dblPayRateColumn { get { return this.columndblPayRate; } }
            public global::System.Data.DataColumn dblStdHoursColumn { get { return this.columndblStdHours; } }
            public global::System.Data.DataColumn dblSalaryColumn { get { return this.columndblSalary; } }
            public global::System.Data.DataColumn blnEmpInQualifyingSchemePriorToStagingColumn { get { return this.columnblnEmpInQualifyingSchemePriorToStaging; } }
            public global::System.Data.DataColumn blnExludedFromAEColumn { get { return this.columnblnExludedFromAE; } }
            public global::System.Data.DataColumn dtmPensionEndDateColumn { get { return this.columndtmPensionEndDate; } }
            public global::System.Data.DataColumn lngMaritalStatusColumn { get { return this.columnlngMaritalStatus; } }
            public global::System.Data.DataColumn strEmployeeSchemeRefColumn { get { return this.columnstrEmployeeSchemeRef; } }
            public global::System.Data.DataColumn lngLastTaxWMColumn { get { return this.columnlngLastTaxWM; } }
            public global::System.Data.DataColumn strEmployeePayFrequencyColumn { get { return this.columnstrEmployeePayFrequency; } }
            public global::System.Data.DataColumn strPaymentSourceColumn { get { return this.columnstrPaymentSource; } }
            public global::System.Data.DataColumn lngenmPayPeriodPRPTypeColumn { get { return this.columnlngenmPayPeriodPRPType; } }
            public global::System.Data.DataColumn lngenmSubmissionStatusColumn { get { return this.columnlngenmSubmissionStatus; } }
            public global::System.Data.DataColumn dtmSubmissionSentColumn { get { return this.columndtmSubmissionSent; } }
            public global::System.Data.DataColumn lngenmSubmissionMethodColumn { get { return this.columnlngenmSubmissionMethod; } }
            public global::System.Data.DataColumn lngenmContributionSubmissionStatusColumn { get { return this.columnlngenmContributionSubmissionStatus; } }
            public global::System.Data.DataColumn lngenmContributionSubmissionMethodColumn { get { return this.columnlngenmContributionSubmissionMethod; } }
            public global::System.Data.DataColumn dtmUpdateContributionSubmissionsSentColumn { get { return this.columndtmUpdateContributionSubmissionsSent; } }
            public global::System.Data.DataColumn blnActiveAEPensionColumn { get { return this.columnblnActiveAEPension; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn lngPKPensionFundEmployeeColumn { get { return this.columnlngPKPensionFundEmployee; } }
            public global::System.Data.DataColumn lngPKLUPayFrequencyEmployeeColumn { get { return this.columnlngPKLUPayFrequencyEmployee; } }
            public global::System.Data.DataColumn blnNoPostponementColumn { get { return this.columnblnNoPostponement; } }
            public global::System.Data.DataColumn lngenmEmployeeReferenceTypeForCommsColumn { get { return this.columnlngenmEmployeeReferenceTypeForComms; } }
            public global::System.Data.DataColumn strPayrollIdColumn { get { return this.columnstrPayrollId; } }
            public global::System.Data.DataColumn blnLeaverSubmittedToPensionSyncColumn { get { return this.columnblnLeaverSubmittedToPensionSync; } }
            public global::System.Data.DataColumn lngOptOutViaAPIColumn { get { return this.columnlngOptOutViaAPI; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPapdisRow this[int index] { get { return ((vwPapdisRow)(this.Rows[index])); } }

            public event vwPapdisRowChangeEventHandler vwPapdisRowDeleting;

            public event vwPapdisRowChangeEventHandler vwPapdisRowChanging;

            public event vwPapdisRowChangeEventHandler vwPapdisRowChanged;

            public event vwPapdisRowChangeEventHandler vwPapdisRowDeleted;
        }

        public partial class vwPapdisRow : global::System.Data.DataRow {
            private vwPapdisDataTable tablevwPapdis;

            internal vwPapdisRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPapdis = ((vwPapdisDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKCompanyColumn] = value; }
            }

            public int lngPKLUTitle {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUTitle' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKLUTitleColumn] = value; }
            }

            public int lngPKEmployeePensionFund {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKEmployeePensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeePensionFund' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKEmployeePensionFundColumn] = value; }
            }

            public int lngPKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFund' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKPensionFundColumn] = value; }
            }

            public int lngPKAEGroup {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAEGroup' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKAEGroupColumn] = value; }
            }

            public int lngPKPayPensionFund {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKPayPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayPensionFund' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKPayPensionFundColumn] = value; }
            }

            public int lngPKPay {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPay' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKPayColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKEmployeeColumn] = value; }
            }

            public int lngPKAutoEnrolHistory {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKAutoEnrolHistoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAutoEnrolHistory' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKAutoEnrolHistoryColumn] = value; }
            }

            public int lngPKLUPayrollStatus {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKLUPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayrollStatus' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKLUPayrollStatusColumn] = value; }
            }

            public int lngPKPaymentSource {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaymentSource' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKPaymentSourceColumn] = value; }
            }

            public int lngPKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequency' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKLUPayFrequencyColumn] = value; }
            }

            public int lngPKBeneficiaryType {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiaryType' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKBeneficiaryTypeColumn] = value; }
            }

            public int lngPKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiary' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKBeneficiaryColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strBeneficiaryColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmDutyStartColumn] = value; }
            }

            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmThreeYearAnniversary' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmThreeYearAnniversaryColumn] = value; }
            }

            public bool blnPRPalignedToTaxperiod {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnPRPalignedToTaxperiodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPRPalignedToTaxperiod' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnPRPalignedToTaxperiodColumn] = value; }
            }

            public string strTitle {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTitle' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strTitleColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strSurnameColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strStaffNoColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strNINumberColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strIRPRNumberColumn] = value; }
            }

            public global::System.DateTime dtmDOB {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmDOBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmDOBColumn] = value; }
            }

            public int lngGender {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGender' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngGenderColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strPostcodeColumn] = value; }
            }

            public global::System.DateTime dtmLeaveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmLeaveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmLeaveDateColumn] = value; }
            }

            public global::System.DateTime dtmJobholderOptOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmJobholderOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJobholderOptOut' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmJobholderOptOutColumn] = value; }
            }

            public string strAEGroup {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAEGroup' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strAEGroupColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngTaxWMColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPayWMColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmPayDateColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strPayFrequencyColumn] = value; }
            }

            public string strPayrollStatus {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strPayrollStatusColumn] = value; }
            }

            public string strForeignCountry {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strForeignCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForeignCountry' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strForeignCountryColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strEmailAddressColumn] = value; }
            }

            public global::System.DateTime dtmJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmJoinDateColumn] = value; }
            }

            public int lngAECategory {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngAECategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAECategory' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngAECategoryColumn] = value; }
            }

            public int lngAutoEnrolType {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngAutoEnrolTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoEnrolType' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngAutoEnrolTypeColumn] = value; }
            }

            public global::System.DateTime dtmTypeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmTypeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTypeDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmTypeDateColumn] = value; }
            }

            public global::System.DateTime dtmPertinentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmPertinentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPertinentDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmPertinentDateColumn] = value; }
            }

            public int lngenmLetterStatus {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmLetterStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmLetterStatus' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmLetterStatusColumn] = value; }
            }

            public global::System.DateTime dtmWorkerPostponeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmWorkerPostponeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWorkerPostponeDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmWorkerPostponeDateColumn] = value; }
            }

            public global::System.DateTime dtmEJPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmEJPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEJPostponementDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmEJPostponementDateColumn] = value; }
            }

            public string strOptoutRef {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strOptoutRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOptoutRef' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strOptoutRefColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblMPEEColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblMPERColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblErPercentColumn] = value; }
            }

            public double dblEmpAVCValue {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblEmpAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAVCValue' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblEmpAVCValueColumn] = value; }
            }

            public double dblEEPerAVCValue {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblEEPerAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEEPerAVCValue' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblEEPerAVCValueColumn] = value; }
            }

            public double dblEePensionablePay {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblEePensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePensionablePay' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblEePensionablePayColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnSalaryExchangeColumn] = value; }
            }

            public string strBeneficiaryType {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryType' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strBeneficiaryTypeColumn] = value; }
            }

            public bool blnAEPension {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEPension' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnAEPensionColumn] = value; }
            }

            public bool blnNetPayArrangement {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnNetPayArrangementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNetPayArrangement' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnNetPayArrangementColumn] = value; }
            }

            public int lngenmPRPDefinition {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmPRPDefinitionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPRPDefinition' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmPRPDefinitionColumn] = value; }
            }

            public global::System.DateTime dtmPRPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmPRPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStartDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmPRPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmPRPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmPRPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEndDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmPRPEndDateColumn] = value; }
            }

            public string strSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSchemeRef' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strSchemeRefColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblQualifyingEarningsColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnSalariedColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblPayRateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblStdHoursColumn] = value; }
            }

            public double dblSalary {
                get {
                    try { return ((double)(this[this.tablevwPapdis.dblSalaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSalary' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dblSalaryColumn] = value; }
            }

            public bool blnEmpInQualifyingSchemePriorToStaging {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnEmpInQualifyingSchemePriorToStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpInQualifyingSchemePriorToStaging' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnEmpInQualifyingSchemePriorToStagingColumn] = value; }
            }

            public bool blnExludedFromAE {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnExludedFromAEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExludedFromAE' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnExludedFromAEColumn] = value; }
            }

            public global::System.DateTime dtmPensionEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmPensionEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPensionEndDate' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmPensionEndDateColumn] = value; }
            }

            public int lngMaritalStatus {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngMaritalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngMaritalStatusColumn] = value; }
            }

            public string strEmployeeSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strEmployeeSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeSchemeRef' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strEmployeeSchemeRefColumn] = value; }
            }

            public int lngLastTaxWM {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngLastTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastTaxWM' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngLastTaxWMColumn] = value; }
            }

            public string strEmployeePayFrequency {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strEmployeePayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeePayFrequency' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strEmployeePayFrequencyColumn] = value; }
            }

            public string strPaymentSource {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPaymentSource' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strPaymentSourceColumn] = value; }
            }

            public int lngenmPayPeriodPRPType {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmPayPeriodPRPTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPayPeriodPRPType' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmPayPeriodPRPTypeColumn] = value; }
            }

            public int lngenmSubmissionStatus {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmSubmissionStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmSubmissionStatus' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmSubmissionStatusColumn] = value; }
            }

            public global::System.DateTime dtmSubmissionSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmSubmissionSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSubmissionSent' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmSubmissionSentColumn] = value; }
            }

            public int lngenmSubmissionMethod {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmSubmissionMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmSubmissionMethod' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmSubmissionMethodColumn] = value; }
            }

            public int lngenmContributionSubmissionStatus {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmContributionSubmissionStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmContributionSubmissionStatus' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmContributionSubmissionStatusColumn] = value; }
            }

            public int lngenmContributionSubmissionMethod {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmContributionSubmissionMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmContributionSubmissionMethod' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmContributionSubmissionMethodColumn] = value; }
            }

            public global::System.DateTime dtmUpdateContributionSubmissionsSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPapdis.dtmUpdateContributionSubmissionsSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmUpdateContributionSubmissionsSent' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.dtmUpdateContributionSubmissionsSentColumn] = value; }
            }

            public bool blnActiveAEPension {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnActiveAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnActiveAEPension' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnActiveAEPensionColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngFKBeneficiaryColumn] = value; }
            }

            public int lngPKPensionFundEmployee {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKPensionFundEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFundEmployee' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKPensionFundEmployeeColumn] = value; }
            }

            public int lngPKLUPayFrequencyEmployee {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngPKLUPayFrequencyEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequencyEmployee' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngPKLUPayFrequencyEmployeeColumn] = value; }
            }

            public bool blnNoPostponement {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnNoPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNoPostponement' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnNoPostponementColumn] = value; }
            }

            public int lngenmEmployeeReferenceTypeForComms {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngenmEmployeeReferenceTypeForCommsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmEmployeeReferenceTypeForComms' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngenmEmployeeReferenceTypeForCommsColumn] = value; }
            }

            public string strPayrollId {
                get {
                    try { return ((string)(this[this.tablevwPapdis.strPayrollIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollId' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.strPayrollIdColumn] = value; }
            }

            public bool blnLeaverSubmittedToPensionSync {
                get {
                    try { return ((bool)(this[this.tablevwPapdis.blnLeaverSubmittedToPensionSyncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLeaverSubmittedToPensionSync' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.blnLeaverSubmittedToPensionSyncColumn] = value; }
            }

            public int lngOptOutViaAPI {
                get {
                    try { return ((int)(this[this.tablevwPapdis.lngOptOutViaAPIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngOptOutViaAPI' in table 'vwPapdis' is DBNull.", e); }
                }
                set { this[this.tablevwPapdis.lngOptOutViaAPIColumn] = value; }
            }
        }

        public delegate void vwPapdisRowChangeEventHandler(object sender, vwPapdisRowChangeEvent e);

        public class vwPapdisRowChangeEvent : global::System.EventArgs {
            private vwPapdisRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public vwPapdisRowChangeEvent(vwPapdisRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public vwPapdisRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
