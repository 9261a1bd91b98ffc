namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentPaymentTaxCode {
        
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
}
