namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentPayment {
        
        private string bacsHashCodeField;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentPayFreq payFreqField;
        
        private System.DateTime pmtDateField;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentLateReason lateReasonField;
        
        private bool lateReasonFieldSpecified;
        
        private string itemField;
        
        private ItemChoiceType3 itemElementNameField;
        
        private string periodsCoveredField;
        
        private FullPaymentSubmission_YesType aggregatedEarningsField;
        
        private bool aggregatedEarningsFieldSpecified;
        
        private FullPaymentSubmission_YesType pmtAfterLeavingField;
        
        private bool pmtAfterLeavingFieldSpecified;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentHoursWorked hoursWorkedField;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentTaxCode taxCodeField;
        
        private decimal taxablePayField;
        
        private decimal nonTaxOrNICPmtField;
        
        private bool nonTaxOrNICPmtFieldSpecified;
        
        private decimal dednsFromNetPayField;
        
        private bool dednsFromNetPayFieldSpecified;
        
        private decimal payAfterStatDednsField;
        
        private bool payAfterStatDednsFieldSpecified;
        
        private decimal benefitsTaxedViaPayrollField;
        
        private bool benefitsTaxedViaPayrollFieldSpecified;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentCar[] benefitsField;
        
        private decimal empeePenContribnsPaidField;
        
        private bool empeePenContribnsPaidFieldSpecified;
        
        private decimal itemsSubjectToClass1NICField;
        
        private bool itemsSubjectToClass1NICFieldSpecified;
        
        private decimal empeePenContribnsNotPaidField;
        
        private bool empeePenContribnsNotPaidFieldSpecified;
        
        private decimal studentLoanRecoveredField;
        
        private bool studentLoanRecoveredFieldSpecified;
        
        private decimal taxDeductedOrRefundedField;
        
        private FullPaymentSubmission_YesType onStrikeField;
        
        private bool onStrikeFieldSpecified;
        
        private FullPaymentSubmission_YesType unpaidAbsenceField;
        
        private bool unpaidAbsenceFieldSpecified;
        
        private decimal sMPYTDField;
        
        private bool sMPYTDFieldSpecified;
        
        private decimal sPPYTDField;
        
        private bool sPPYTDFieldSpecified;
        
        private decimal sAPYTDField;
        
        private bool sAPYTDFieldSpecified;
        
        private decimal shPPYTDField;
        
        private bool shPPYTDFieldSpecified;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentTrivialCommutationPayment[] trivialCommutationPaymentField;

        private FullPaymentSubmissionEmployeeEmploymentPaymentFlexibleDrawdown flexibleDrawdownField;
        
        public string BacsHashCode {
            get {
                return this.bacsHashCodeField;
            }
            set {
                this.bacsHashCodeField = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentPayFreq PayFreq {
            get {
                return this.payFreqField;
            }
            set {
                this.payFreqField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PmtDate {
            get {
                return this.pmtDateField;
            }
            set {
                this.pmtDateField = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentLateReason LateReason {
            get {
                return this.lateReasonField;
            }
            set {
                this.lateReasonField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool LateReasonSpecified {
            get {
                return this.lateReasonFieldSpecified;
            }
            set {
                this.lateReasonFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("MonthNo", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("WeekNo", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType3 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string PeriodsCovered {
            get {
                return this.periodsCoveredField;
            }
            set {
                this.periodsCoveredField = value;
            }
        }
        
        public FullPaymentSubmission_YesType AggregatedEarnings {
            get {
                return this.aggregatedEarningsField;
            }
            set {
                this.aggregatedEarningsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AggregatedEarningsSpecified {
            get {
                return this.aggregatedEarningsFieldSpecified;
            }
            set {
                this.aggregatedEarningsFieldSpecified = value;
            }
        }
        
        public FullPaymentSubmission_YesType PmtAfterLeaving {
            get {
                return this.pmtAfterLeavingField;
            }
            set {
                this.pmtAfterLeavingField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PmtAfterLeavingSpecified {
            get {
                return this.pmtAfterLeavingFieldSpecified;
            }
            set {
                this.pmtAfterLeavingFieldSpecified = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentHoursWorked HoursWorked {
            get {
                return this.hoursWorkedField;
            }
            set {
                this.hoursWorkedField = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentTaxCode TaxCode {
            get {
                return this.taxCodeField;
            }
            set {
                this.taxCodeField = value;
            }
        }
        
        public decimal TaxablePay {
            get {
                return this.taxablePayField;
            }
            set {
                this.taxablePayField = value;
            }
        }
        
        public decimal NonTaxOrNICPmt {
            get {
                return this.nonTaxOrNICPmtField;
            }
            set {
                this.nonTaxOrNICPmtField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NonTaxOrNICPmtSpecified {
            get {
                return this.nonTaxOrNICPmtFieldSpecified;
            }
            set {
                this.nonTaxOrNICPmtFieldSpecified = value;
            }
        }
        
        public decimal DednsFromNetPay {
            get {
                return this.dednsFromNetPayField;
            }
            set {
                this.dednsFromNetPayField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DednsFromNetPaySpecified {
            get {
                return this.dednsFromNetPayFieldSpecified;
            }
            set {
                this.dednsFromNetPayFieldSpecified = value;
            }
        }
        
        public decimal PayAfterStatDedns {
            get {
                return this.payAfterStatDednsField;
            }
            set {
                this.payAfterStatDednsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PayAfterStatDednsSpecified {
            get {
                return this.payAfterStatDednsFieldSpecified;
            }
            set {
                this.payAfterStatDednsFieldSpecified = value;
            }
        }
        
        public decimal BenefitsTaxedViaPayroll {
            get {
                return this.benefitsTaxedViaPayrollField;
            }
            set {
                this.benefitsTaxedViaPayrollField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BenefitsTaxedViaPayrollSpecified {
            get {
                return this.benefitsTaxedViaPayrollFieldSpecified;
            }
            set {
                this.benefitsTaxedViaPayrollFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Car", IsNullable=false)]
        public FullPaymentSubmissionEmployeeEmploymentPaymentCar[] Benefits {
            get {
                return this.benefitsField;
            }
            set {
                this.benefitsField = value;
            }
        }
        
        public decimal EmpeePenContribnsPaid {
            get {
                return this.empeePenContribnsPaidField;
            }
            set {
                this.empeePenContribnsPaidField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmpeePenContribnsPaidSpecified {
            get {
                return this.empeePenContribnsPaidFieldSpecified;
            }
            set {
                this.empeePenContribnsPaidFieldSpecified = value;
            }
        }
        
        public decimal ItemsSubjectToClass1NIC {
            get {
                return this.itemsSubjectToClass1NICField;
            }
            set {
                this.itemsSubjectToClass1NICField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ItemsSubjectToClass1NICSpecified {
            get {
                return this.itemsSubjectToClass1NICFieldSpecified;
            }
            set {
                this.itemsSubjectToClass1NICFieldSpecified = value;
            }
        }
        
        public decimal EmpeePenContribnsNotPaid {
            get {
                return this.empeePenContribnsNotPaidField;
            }
            set {
                this.empeePenContribnsNotPaidField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmpeePenContribnsNotPaidSpecified {
            get {
                return this.empeePenContribnsNotPaidFieldSpecified;
            }
            set {
                this.empeePenContribnsNotPaidFieldSpecified = value;
            }
        }
        
        public decimal StudentLoanRecovered {
            get {
                return this.studentLoanRecoveredField;
            }
            set {
                this.studentLoanRecoveredField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StudentLoanRecoveredSpecified {
            get {
                return this.studentLoanRecoveredFieldSpecified;
            }
            set {
                this.studentLoanRecoveredFieldSpecified = value;
            }
        }
        
        public decimal TaxDeductedOrRefunded {
            get {
                return this.taxDeductedOrRefundedField;
            }
            set {
                this.taxDeductedOrRefundedField = value;
            }
        }
        
        public FullPaymentSubmission_YesType OnStrike {
            get {
                return this.onStrikeField;
            }
            set {
                this.onStrikeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OnStrikeSpecified {
            get {
                return this.onStrikeFieldSpecified;
            }
            set {
                this.onStrikeFieldSpecified = value;
            }
        }
        
        public FullPaymentSubmission_YesType UnpaidAbsence {
            get {
                return this.unpaidAbsenceField;
            }
            set {
                this.unpaidAbsenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool UnpaidAbsenceSpecified {
            get {
                return this.unpaidAbsenceFieldSpecified;
            }
            set {
                this.unpaidAbsenceFieldSpecified = value;
            }
        }

        public decimal SMPYTD {
            get {
                return this.sMPYTDField;
            }
            set {
                this.sMPYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SMPYTDSpecified {
            get {
                return this.sMPYTDFieldSpecified;
            }
            set {
                this.sMPYTDFieldSpecified = value;
            }
        }
        
        public decimal SPPYTD {
            get {
                return this.sPPYTDField;
            }
            set {
                this.sPPYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SPPYTDSpecified {
            get {
                return this.sPPYTDFieldSpecified;
            }
            set {
                this.sPPYTDFieldSpecified = value;
            }
        }
        
        public decimal SAPYTD {
            get {
                return this.sAPYTDField;
            }
            set {
                this.sAPYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SAPYTDSpecified {
            get {
                return this.sAPYTDFieldSpecified;
            }
            set {
                this.sAPYTDFieldSpecified = value;
            }
        }
        
        public decimal ShPPYTD {
            get {
                return this.shPPYTDField;
            }
            set {
                this.shPPYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ShPPYTDSpecified {
            get {
                return this.shPPYTDFieldSpecified;
            }
            set {
                this.shPPYTDFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("TrivialCommutationPayment")]
        public FullPaymentSubmissionEmployeeEmploymentPaymentTrivialCommutationPayment[] TrivialCommutationPayment {
            get {
                return this.trivialCommutationPaymentField;
            }
            set {
                this.trivialCommutationPaymentField = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentFlexibleDrawdown FlexibleDrawdown {
            get {
                return this.flexibleDrawdownField;
            }
            set {
                this.flexibleDrawdownField = value;
            }
        }
    }
}
