namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentFiguresToDate {
        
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
}
