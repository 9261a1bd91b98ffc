namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentPayIdChgd {
        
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
}
