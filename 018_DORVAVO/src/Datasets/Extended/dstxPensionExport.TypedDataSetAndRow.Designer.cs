// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPensionExport : global::System.Data.DataSet {
        private vwPensionExportDataTable tablevwPensionExport;

        public dstxPensionExport() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPensionExportDataTable vwPensionExport { get { return this.tablevwPensionExport; } }

        public override global::System.Data.DataSet Clone() {
            dstxPensionExport cln = ((dstxPensionExport)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPensionExport = ((vwPensionExportDataTable)(base.Tables["vwPensionExport"]));
            if ((this.tablevwPensionExport != null)) {
                this.tablevwPensionExport.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPensionExport";
            this.tablevwPensionExport = new vwPensionExportDataTable();
            base.Tables.Add(this.tablevwPensionExport);
        }

        public partial class vwPensionExportDataTable {
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnlngPKLUTitle;
            private global::System.Data.DataColumn columnlngPKEmployeePensionFund;
            private global::System.Data.DataColumn columnlngPKPensionFund;
            private global::System.Data.DataColumn columnlngPKAEGroup;
            private global::System.Data.DataColumn columnlngPKPayPensionFund;
            private global::System.Data.DataColumn columnlngPKPay;
            private global::System.Data.DataColumn columnlngPKEmployee;
            private global::System.Data.DataColumn columnlngPKAutoEnrolHistory;
            private global::System.Data.DataColumn columnlngPKLUPayrollStatus;
            private global::System.Data.DataColumn columnlngPKPaymentSource;
            private global::System.Data.DataColumn columnlngPKLUPayFrequency;
            private global::System.Data.DataColumn columnlngPKBeneficiaryType;
            private global::System.Data.DataColumn columnlngPKBeneficiary;
            private global::System.Data.DataColumn columnstrBeneficiary;
            private global::System.Data.DataColumn columndtmDutyStart;
            private global::System.Data.DataColumn columndtmThreeYearAnniversary;
            private global::System.Data.DataColumn columnblnPRPalignedToTaxperiod;
            private global::System.Data.DataColumn columnstrTitle;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columnstrIRPRNumber;
            private global::System.Data.DataColumn columndtmDOB;
            private global::System.Data.DataColumn columnlngGender;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrPhoneNumber;
            private global::System.Data.DataColumn columndtmLeaveDate;
            private global::System.Data.DataColumn columndtmJobholderOptOut;
            private global::System.Data.DataColumn columndtmOptInEnrolment;
            private global::System.Data.DataColumn columnstrAEGroup;
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnstrPayrollStatus;
            private global::System.Data.DataColumn columnstrForeignCountry;
            private global::System.Data.DataColumn columnstrEmailAddress;
            private global::System.Data.DataColumn columndtmJoinDate;
            private global::System.Data.DataColumn columnlngAECategory;
            private global::System.Data.DataColumn columnlngAutoEnrolType;
            private global::System.Data.DataColumn columndtmTypeDate;
            private global::System.Data.DataColumn columndtmPertinentDate;
            private global::System.Data.DataColumn columnlngenmLetterStatus;
            private global::System.Data.DataColumn columndtmWorkerPostponeDate;
            private global::System.Data.DataColumn columndtmEJPostponementDate;
            private global::System.Data.DataColumn columnstrOptoutRef;
            private global::System.Data.DataColumn columndblMPEE;
            private global::System.Data.DataColumn columndblMPER;
            private global::System.Data.DataColumn columndblEePercent;
            private global::System.Data.DataColumn columndblErPercent;
            private global::System.Data.DataColumn columndblEmpAVCValue;
            private global::System.Data.DataColumn columndblEEPerAVCValue;
            private global::System.Data.DataColumn columndblEePensionablePay;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columnstrBeneficiaryType;
            private global::System.Data.DataColumn columnblnAEPension;
            private global::System.Data.DataColumn columnblnNetPayArrangement;
            private global::System.Data.DataColumn columnlngenmPRPDefinition;
            private global::System.Data.DataColumn columndtmPRPStartDate;
            private global::System.Data.DataColumn columndtmPRPEndDate;
            private global::System.Data.DataColumn columnstrSchemeRef;
            private global::System.Data.DataColumn columndblQualifyingEarnings;
            private global::System.Data.DataColumn columnblnSalaried;
            private global::System.Data.DataColumn columndblPayRate;
            private global::System.Data.DataColumn columndblStdHours;
            private global::System.Data.DataColumn columndblSalary;
            private global::System.Data.DataColumn columnblnEmpInQualifyingSchemePriorToStaging;
            private global::System.Data.DataColumn columnblnExludedFromAE;
            private global::System.Data.DataColumn columndtmPensionEndDate;
            private global::System.Data.DataColumn columnlngMaritalStatus;
            private global::System.Data.DataColumn columnstrEmployeeSchemeRef;
            private global::System.Data.DataColumn columnlngLastTaxWM;
            private global::System.Data.DataColumn columnstrEmployeePayFrequency;
            private global::System.Data.DataColumn columnstrPaymentSource;
            private global::System.Data.DataColumn columnlngenmPayPeriodPRPType;
            private global::System.Data.DataColumn columndtmAEEmployeeEligibleDate;
            private global::System.Data.DataColumn columndblSPP;
            private global::System.Data.DataColumn columndblSharedPL;
            private global::System.Data.DataColumn columndblSMP;
            private global::System.Data.DataColumn columnlngPayStatus;
            private global::System.Data.DataColumn columnlngPKLUPayFrequencyEmployee;
            private global::System.Data.DataColumn columnlngPKPensionFundEmployee;
            private global::System.Data.DataColumn columnblnActiveAEPension;
            private global::System.Data.DataColumn columndtmContractualEnrolment;
            private global::System.Data.DataColumn columndblFundMPEE;
            private global::System.Data.DataColumn columndblFundMPER;
            private global::System.Data.DataColumn columnblnSubcontractor;
            private global::System.Data.DataColumn columnblnAlreadyInQualifyingScheme;

            public vwPensionExportDataTable() {
                this.TableName = "vwPensionExport";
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
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn dtmLeaveDateColumn { get { return this.columndtmLeaveDate; } }
            public global::System.Data.DataColumn dtmJobholderOptOutColumn { get { return this.columndtmJobholderOptOut; } }
            public global::System.Data.DataColumn dtmOptInEnrolmentColumn { get { return this.columndtmOptInEnrolment; } }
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
            public global::System.Data.DataColumn dtmAEEmployeeEligibleDateColumn { get { return this.columndtmAEEmployeeEligibleDate; } }
            public global::System.Data.DataColumn dblSPPColumn { get { return this.columndblSPP; } }
            public global::System.Data.DataColumn dblSharedPLColumn { get { return this.columndblSharedPL; } }
            public global::System.Data.DataColumn dblSMPColumn { get { return this.columndblSMP; } }
            public global::System.Data.DataColumn lngPayStatusColumn { get { return this.columnlngPayStatus; } }
            public global::System.Data.DataColumn lngPKLUPayFrequencyEmployeeColumn { get { return this.columnlngPKLUPayFrequencyEmployee; } }
            public global::System.Data.DataColumn lngPKPensionFundEmployeeColumn { get { return this.columnlngPKPensionFundEmployee; } }
            public global::System.Data.DataColumn blnActiveAEPensionColumn { get { return this.columnblnActiveAEPension; } }
            public global::System.Data.DataColumn dtmContractualEnrolmentColumn { get { return this.columndtmContractualEnrolment; } }
            public global::System.Data.DataColumn dblFundMPEEColumn { get { return this.columndblFundMPEE; } }
            public global::System.Data.DataColumn dblFundMPERColumn { get { return this.columndblFundMPER; } }
            public global::System.Data.DataColumn blnSubcontractorColumn { get { return this.columnblnSubcontractor; } }
            public global::System.Data.DataColumn blnAlreadyInQualifyingSchemeColumn { get { return this.columnblnAlreadyInQualifyingScheme; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPensionExportRow this[int index] { get { return ((vwPensionExportRow)(this.Rows[index])); } }

            public event vwPensionExportRowChangeEventHandler vwPensionExportRowChanged;

            public event vwPensionExportRowChangeEventHandler vwPensionExportRowDeleted;

            public event vwPensionExportRowChangeEventHandler vwPensionExportRowDeleting;

            public event vwPensionExportRowChangeEventHandler vwPensionExportRowChanging;
        }

        public partial class vwPensionExportRow : global::System.Data.DataRow {
            private vwPensionExportDataTable tablevwPensionExport;

            internal vwPensionExportRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPensionExport = ((vwPensionExportDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKCompanyColumn] = value; }
            }

            public int lngPKLUTitle {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUTitle' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKLUTitleColumn] = value; }
            }

            public int lngPKEmployeePensionFund {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKEmployeePensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeePensionFund' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKEmployeePensionFundColumn] = value; }
            }

            public int lngPKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFund' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKPensionFundColumn] = value; }
            }

            public int lngPKAEGroup {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAEGroup' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKAEGroupColumn] = value; }
            }

            public int lngPKPayPensionFund {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKPayPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayPensionFund' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKPayPensionFundColumn] = value; }
            }

            public int lngPKPay {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPay' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKPayColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKEmployeeColumn] = value; }
            }

            public int lngPKAutoEnrolHistory {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKAutoEnrolHistoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAutoEnrolHistory' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKAutoEnrolHistoryColumn] = value; }
            }

            public int lngPKLUPayrollStatus {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKLUPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayrollStatus' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKLUPayrollStatusColumn] = value; }
            }

            public int lngPKPaymentSource {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaymentSource' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKPaymentSourceColumn] = value; }
            }

            public int lngPKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequency' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKLUPayFrequencyColumn] = value; }
            }

            public int lngPKBeneficiaryType {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiaryType' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKBeneficiaryTypeColumn] = value; }
            }

            public int lngPKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiary' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKBeneficiaryColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strBeneficiaryColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmDutyStartColumn] = value; }
            }

            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmThreeYearAnniversary' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmThreeYearAnniversaryColumn] = value; }
            }

            public bool blnPRPalignedToTaxperiod {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnPRPalignedToTaxperiodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPRPalignedToTaxperiod' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnPRPalignedToTaxperiodColumn] = value; }
            }

            public string strTitle {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTitle' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strTitleColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strSurnameColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strStaffNoColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strNINumberColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strIRPRNumberColumn] = value; }
            }

            public global::System.DateTime dtmDOB {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmDOBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmDOBColumn] = value; }
            }

            public int lngGender {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngGender' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngGenderColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strPostcodeColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strPhoneNumberColumn] = value; }
            }

            public global::System.DateTime dtmLeaveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmLeaveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmLeaveDateColumn] = value; }
            }

            public global::System.DateTime dtmJobholderOptOut {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmJobholderOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJobholderOptOut' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmJobholderOptOutColumn] = value; }
            }

            public global::System.DateTime dtmOptInEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmOptInEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmOptInEnrolment' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmOptInEnrolmentColumn] = value; }
            }

            public string strAEGroup {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAEGroup' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strAEGroupColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngTaxWMColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPayWMColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmPayDateColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strPayFrequencyColumn] = value; }
            }

            public string strPayrollStatus {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strPayrollStatusColumn] = value; }
            }

            public string strForeignCountry {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strForeignCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForeignCountry' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strForeignCountryColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strEmailAddressColumn] = value; }
            }

            public global::System.DateTime dtmJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmJoinDateColumn] = value; }
            }

            public int lngAECategory {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngAECategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAECategory' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngAECategoryColumn] = value; }
            }

            public int lngAutoEnrolType {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngAutoEnrolTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAutoEnrolType' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngAutoEnrolTypeColumn] = value; }
            }

            public global::System.DateTime dtmTypeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmTypeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTypeDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmTypeDateColumn] = value; }
            }

            public global::System.DateTime dtmPertinentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmPertinentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPertinentDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmPertinentDateColumn] = value; }
            }

            public int lngenmLetterStatus {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngenmLetterStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmLetterStatus' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngenmLetterStatusColumn] = value; }
            }

            public global::System.DateTime dtmWorkerPostponeDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmWorkerPostponeDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWorkerPostponeDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmWorkerPostponeDateColumn] = value; }
            }

            public global::System.DateTime dtmEJPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmEJPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEJPostponementDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmEJPostponementDateColumn] = value; }
            }

            public string strOptoutRef {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strOptoutRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOptoutRef' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strOptoutRefColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblMPEEColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblMPERColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblErPercentColumn] = value; }
            }

            public double dblEmpAVCValue {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblEmpAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAVCValue' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblEmpAVCValueColumn] = value; }
            }

            public double dblEEPerAVCValue {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblEEPerAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEEPerAVCValue' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblEEPerAVCValueColumn] = value; }
            }

            public double dblEePensionablePay {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblEePensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePensionablePay' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblEePensionablePayColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnSalaryExchangeColumn] = value; }
            }

            public string strBeneficiaryType {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryType' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strBeneficiaryTypeColumn] = value; }
            }

            public int blnAEPension {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.blnAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEPension' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnAEPensionColumn] = value; }
            }

            public int blnNetPayArrangement {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.blnNetPayArrangementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNetPayArrangement' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnNetPayArrangementColumn] = value; }
            }

            public int lngenmPRPDefinition {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngenmPRPDefinitionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPRPDefinition' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngenmPRPDefinitionColumn] = value; }
            }

            public global::System.DateTime dtmPRPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmPRPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStartDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmPRPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmPRPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmPRPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEndDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmPRPEndDateColumn] = value; }
            }

            public string strSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSchemeRef' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strSchemeRefColumn] = value; }
            }

            public double dblQualifyingEarnings {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQualifyingEarnings' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblQualifyingEarningsColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnSalariedColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblPayRateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblStdHoursColumn] = value; }
            }

            public double dblSalary {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblSalaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSalary' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblSalaryColumn] = value; }
            }

            public bool blnEmpInQualifyingSchemePriorToStaging {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnEmpInQualifyingSchemePriorToStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpInQualifyingSchemePriorToStaging' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnEmpInQualifyingSchemePriorToStagingColumn] = value; }
            }

            public bool blnExludedFromAE {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnExludedFromAEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnExludedFromAE' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnExludedFromAEColumn] = value; }
            }

            public global::System.DateTime dtmPensionEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmPensionEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPensionEndDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmPensionEndDateColumn] = value; }
            }

            public int lngMaritalStatus {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngMaritalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngMaritalStatusColumn] = value; }
            }

            public string strEmployeeSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strEmployeeSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeSchemeRef' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strEmployeeSchemeRefColumn] = value; }
            }

            public int lngLastTaxWM {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngLastTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastTaxWM' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngLastTaxWMColumn] = value; }
            }

            public string strEmployeePayFrequency {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strEmployeePayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeePayFrequency' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strEmployeePayFrequencyColumn] = value; }
            }

            public string strPaymentSource {
                get {
                    try { return ((string)(this[this.tablevwPensionExport.strPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPaymentSource' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.strPaymentSourceColumn] = value; }
            }

            public int lngenmPayPeriodPRPType {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngenmPayPeriodPRPTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPayPeriodPRPType' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngenmPayPeriodPRPTypeColumn] = value; }
            }

            public global::System.DateTime dtmAEEmployeeEligibleDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmAEEmployeeEligibleDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAEEmployeeEligibleDate' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmAEEmployeeEligibleDateColumn] = value; }
            }

            public double dblSPP {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPP' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblSPPColumn] = value; }
            }

            public double dblSharedPL {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPL' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblSharedPLColumn] = value; }
            }

            public double dblSMP {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMP' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblSMPColumn] = value; }
            }

            public int lngPayStatus {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPayStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayStatus' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPayStatusColumn] = value; }
            }

            public int lngPKLUPayFrequencyEmployee {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKLUPayFrequencyEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequencyEmployee' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKLUPayFrequencyEmployeeColumn] = value; }
            }

            public int lngPKPensionFundEmployee {
                get {
                    try { return ((int)(this[this.tablevwPensionExport.lngPKPensionFundEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFundEmployee' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.lngPKPensionFundEmployeeColumn] = value; }
            }

            public bool blnActiveAEPension {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnActiveAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnActiveAEPension' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnActiveAEPensionColumn] = value; }
            }

            public global::System.DateTime dtmContractualEnrolment {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionExport.dtmContractualEnrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmContractualEnrolment' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dtmContractualEnrolmentColumn] = value; }
            }

            public double dblFundMPEE {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblFundMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFundMPEE' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblFundMPEEColumn] = value; }
            }

            public double dblFundMPER {
                get {
                    try { return ((double)(this[this.tablevwPensionExport.dblFundMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFundMPER' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.dblFundMPERColumn] = value; }
            }

            public bool blnSubcontractor {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnSubcontractorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSubcontractor' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnSubcontractorColumn] = value; }
            }

            public bool blnAlreadyInQualifyingScheme {
                get {
                    try { return ((bool)(this[this.tablevwPensionExport.blnAlreadyInQualifyingSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAlreadyInQualifyingScheme' in table 'vwPensionExport' is DBNull.", e); }
                }
                set { this[this.tablevwPensionExport.blnAlreadyInQualifyingSchemeColumn] = value; }
            }
        }

        public delegate void vwPensionExportRowChangeEventHandler(object sender, vwPensionExportRowChangeEvent e);

        public class vwPensionExportRowChangeEvent : global::System.EventArgs {
            private vwPensionExportRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public vwPensionExportRowChangeEvent(vwPensionExportRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public vwPensionExportRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
