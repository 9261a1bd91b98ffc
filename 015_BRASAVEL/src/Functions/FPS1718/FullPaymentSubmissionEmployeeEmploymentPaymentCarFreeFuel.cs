namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentPaymentCarFreeFuel {
        
        private System.DateTime providedField;
        
        private decimal cashEquivField;
        
        private System.DateTime withdrawnField;
        
        private bool withdrawnFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Provided {
            get {
                return this.providedField;
            }
            set {
                this.providedField = value;
            }
        }
        
        public decimal CashEquiv {
            get {
                return this.cashEquivField;
            }
            set {
                this.cashEquivField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Withdrawn {
            get {
                return this.withdrawnField;
            }
            set {
                this.withdrawnField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool WithdrawnSpecified {
            get {
                return this.withdrawnFieldSpecified;
            }
            set {
                this.withdrawnFieldSpecified = value;
            }
        }
    }
}
