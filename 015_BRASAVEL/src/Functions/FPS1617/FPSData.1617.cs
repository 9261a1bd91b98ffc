using System;
using System.Xml.Serialization;

namespace BRASAVEL.Functions.FPS1617
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentStarterSeconded {
        
        private FullPaymentSubmission_YesType itemField;
        
        private ItemChoiceType2 itemElementNameField;
        
        private FullPaymentSubmission_YesType eEACitizenField;
        
        private bool eEACitizenFieldSpecified;
        
        private FullPaymentSubmission_YesType ePM6Field;
        
        private bool ePM6FieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute("InOutUK", typeof(FullPaymentSubmission_YesType))]
        [System.Xml.Serialization.XmlElementAttribute("Stay183DaysOrMore", typeof(FullPaymentSubmission_YesType))]
        [System.Xml.Serialization.XmlElementAttribute("StayLessThan183Days", typeof(FullPaymentSubmission_YesType))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public FullPaymentSubmission_YesType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType2 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
        
        public FullPaymentSubmission_YesType EEACitizen {
            get {
                return this.eEACitizenField;
            }
            set {
                this.eEACitizenField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EEACitizenSpecified {
            get {
                return this.eEACitizenFieldSpecified;
            }
            set {
                this.eEACitizenFieldSpecified = value;
            }
        }
        
        public FullPaymentSubmission_YesType EPM6 {
            get {
                return this.ePM6Field;
            }
            set {
                this.ePM6Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EPM6Specified {
            get {
                return this.ePM6FieldSpecified;
            }
            set {
                this.ePM6FieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentStarterOccPension {
        
        private FullPaymentSubmission_YesType bereavedField;
        
        private bool bereavedFieldSpecified;
        
        private decimal amountField;
        
        public FullPaymentSubmission_YesType Bereaved {
            get {
                return this.bereavedField;
            }
            set {
                this.bereavedField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BereavedSpecified {
            get {
                return this.bereavedFieldSpecified;
            }
            set {
                this.bereavedFieldSpecified = value;
            }
        }
        
        public decimal Amount {
            get {
                return this.amountField;
            }
            set {
                this.amountField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentStarterStatePension {
        
        private FullPaymentSubmission_YesType bereavedField;
        
        private bool bereavedFieldSpecified;
        
        private decimal amountField;
        
        public FullPaymentSubmission_YesType Bereaved {
            get {
                return this.bereavedField;
            }
            set {
                this.bereavedField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BereavedSpecified {
            get {
                return this.bereavedFieldSpecified;
            }
            set {
                this.bereavedFieldSpecified = value;
            }
        }
        
        public decimal Amount {
            get {
                return this.amountField;
            }
            set {
                this.amountField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentPayIdChgd {
        
        private FullPaymentSubmission_YesType payrollIdChangedIndicatorField;
        
        private string oldPayrollIdField;
        
        public FullPaymentSubmission_YesType PayrollIdChangedIndicator {
            get {
                return this.payrollIdChangedIndicatorField;
            }
            set {
                this.payrollIdChangedIndicatorField = value;
            }
        }
        
        public string OldPayrollId {
            get {
                return this.oldPayrollIdField;
            }
            set {
                this.oldPayrollIdField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentFiguresToDate {
        
        private decimal taxablePayField;
        
        private decimal totalTaxField;
        
        private decimal studentLoansTDField;
        
        private bool studentLoansTDFieldSpecified;
        
        private decimal benefitsTaxedViaPayrollYTDField;
        
        private bool benefitsTaxedViaPayrollYTDFieldSpecified;
        
        private decimal empeePenContribnsPaidYTDField;
        
        private bool empeePenContribnsPaidYTDFieldSpecified;
        
        private decimal empeePenContribnsNotPaidYTDField;
        
        private bool empeePenContribnsNotPaidYTDFieldSpecified;
        
        public decimal TaxablePay {
            get {
                return this.taxablePayField;
            }
            set {
                this.taxablePayField = value;
            }
        }
        
        public decimal TotalTax {
            get {
                return this.totalTaxField;
            }
            set {
                this.totalTaxField = value;
            }
        }
        
        public decimal StudentLoansTD {
            get {
                return this.studentLoansTDField;
            }
            set {
                this.studentLoansTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StudentLoansTDSpecified {
            get {
                return this.studentLoansTDFieldSpecified;
            }
            set {
                this.studentLoansTDFieldSpecified = value;
            }
        }
        
        public decimal BenefitsTaxedViaPayrollYTD {
            get {
                return this.benefitsTaxedViaPayrollYTDField;
            }
            set {
                this.benefitsTaxedViaPayrollYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BenefitsTaxedViaPayrollYTDSpecified {
            get {
                return this.benefitsTaxedViaPayrollYTDFieldSpecified;
            }
            set {
                this.benefitsTaxedViaPayrollYTDFieldSpecified = value;
            }
        }
        
        public decimal EmpeePenContribnsPaidYTD {
            get {
                return this.empeePenContribnsPaidYTDField;
            }
            set {
                this.empeePenContribnsPaidYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmpeePenContribnsPaidYTDSpecified {
            get {
                return this.empeePenContribnsPaidYTDFieldSpecified;
            }
            set {
                this.empeePenContribnsPaidYTDFieldSpecified = value;
            }
        }
        
        public decimal EmpeePenContribnsNotPaidYTD {
            get {
                return this.empeePenContribnsNotPaidYTDField;
            }
            set {
                this.empeePenContribnsNotPaidYTDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmpeePenContribnsNotPaidYTDSpecified {
            get {
                return this.empeePenContribnsNotPaidYTDFieldSpecified;
            }
            set {
                this.empeePenContribnsNotPaidYTDFieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentPayment {
        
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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentPaymentTaxCode {
        
        private FullPaymentSubmission_YesType basisNonCumulativeField;
        
        private bool basisNonCumulativeFieldSpecified;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentTaxCodeTaxRegime taxRegimeField;
        
        private bool taxRegimeFieldSpecified;
        
        private string valueField;
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public FullPaymentSubmission_YesType BasisNonCumulative {
            get {
                return this.basisNonCumulativeField;
            }
            set {
                this.basisNonCumulativeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BasisNonCumulativeSpecified {
            get {
                return this.basisNonCumulativeFieldSpecified;
            }
            set {
                this.basisNonCumulativeFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public FullPaymentSubmissionEmployeeEmploymentPaymentTaxCodeTaxRegime TaxRegime {
            get {
                return this.taxRegimeField;
            }
            set {
                this.taxRegimeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxRegimeSpecified {
            get {
                return this.taxRegimeFieldSpecified;
            }
            set {
                this.taxRegimeFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentPaymentTrivialCommutationPayment {
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentTrivialCommutationPaymentType typeField;
        
        private decimal valueField;
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public FullPaymentSubmissionEmployeeEmploymentPaymentTrivialCommutationPaymentType type {
            get {
                return this.typeField;
            }
            set {
                this.typeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentPaymentFlexibleDrawdown {
        
        private FullPaymentSubmission_YesType flexiblyAccessingPensionRightsField;
        
        private bool flexiblyAccessingPensionRightsFieldSpecified;
        
        private FullPaymentSubmission_YesType pensionDeathBenefitField;
        
        private bool pensionDeathBenefitFieldSpecified;
        
        private decimal taxablePaymentField;

        private bool taxablePaymentFieldSpecified;
        
        private decimal nontaxablePaymentField;
        
        private bool nontaxablePaymentFieldSpecified;
        
        public FullPaymentSubmission_YesType FlexiblyAccessingPensionRights {
            get {
                return this.flexiblyAccessingPensionRightsField;
            }
            set {
                this.flexiblyAccessingPensionRightsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool FlexiblyAccessingPensionRightsSpecified {
            get {
                return this.flexiblyAccessingPensionRightsFieldSpecified;
            }
            set {
                this.flexiblyAccessingPensionRightsFieldSpecified = value;
            }
        }
        
        public FullPaymentSubmission_YesType PensionDeathBenefit {
            get {
                return this.pensionDeathBenefitField;
            }
            set {
                this.pensionDeathBenefitField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PensionDeathBenefitSpecified {
            get {
                return this.pensionDeathBenefitFieldSpecified;
            }
            set {
                this.pensionDeathBenefitFieldSpecified = value;
            }
        }
        
        public decimal TaxablePayment {
            get {
                return this.taxablePaymentField;
            }
            set {
                this.taxablePaymentField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TaxablePaymentSpecified {
            get {
                return this.taxablePaymentFieldSpecified;
            }
            set {
                this.taxablePaymentFieldSpecified = value;
            }
        }
        
        public decimal NontaxablePayment {
            get {
                return this.nontaxablePaymentField;
            }
            set {
                this.nontaxablePaymentField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NontaxablePaymentSpecified {
            get {
                return this.nontaxablePaymentFieldSpecified;
            }
            set {
                this.nontaxablePaymentFieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues {
        
        private FullPaymentSubmissionEmployeeEmploymentNIlettersAndValuesNIletter nIletterField;
        
        private decimal grossEarningsForNICsInPdField;
        
        private decimal grossEarningsForNICsYTDField;
        
        private decimal atLELYTDField;
        
        private decimal lELtoPTYTDField;
        
        private decimal pTtoUELYTDField;
        
        private decimal totalEmpNICInPdField;
        
        private decimal totalEmpNICYTDField;
        
        private decimal empeeContribnsInPdField;
        
        private decimal empeeContribnsYTDField;
        
        public FullPaymentSubmissionEmployeeEmploymentNIlettersAndValuesNIletter NIletter {
            get {
                return this.nIletterField;
            }
            set {
                this.nIletterField = value;
            }
        }
        
        public decimal GrossEarningsForNICsInPd {
            get {
                return this.grossEarningsForNICsInPdField;
            }
            set {
                this.grossEarningsForNICsInPdField = value;
            }
        }
        
        public decimal GrossEarningsForNICsYTD {
            get {
                return this.grossEarningsForNICsYTDField;
            }
            set {
                this.grossEarningsForNICsYTDField = value;
            }
        }
        
        public decimal AtLELYTD {
            get {
                return this.atLELYTDField;
            }
            set {
                this.atLELYTDField = value;
            }
        }
        
        public decimal LELtoPTYTD {
            get {
                return this.lELtoPTYTDField;
            }
            set {
                this.lELtoPTYTDField = value;
            }
        }
        
        public decimal PTtoUELYTD {
            get {
                return this.pTtoUELYTDField;
            }
            set {
                this.pTtoUELYTDField = value;
            }
        }
        
        public decimal TotalEmpNICInPd {
            get {
                return this.totalEmpNICInPdField;
            }
            set {
                this.totalEmpNICInPdField = value;
            }
        }
        
        public decimal TotalEmpNICYTD {
            get {
                return this.totalEmpNICYTDField;
            }
            set {
                this.totalEmpNICYTDField = value;
            }
        }
        
        public decimal EmpeeContribnsInPd {
            get {
                return this.empeeContribnsInPdField;
            }
            set {
                this.empeeContribnsInPdField = value;
            }
        }
        
        public decimal EmpeeContribnsYTD {
            get {
                return this.empeeContribnsYTDField;
            }
            set {
                this.empeeContribnsYTDField = value;
            }
        }
    }
}
