namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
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
