namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentPaymentCar {
        
        private string makeField;
        
        private string cO2Field;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentCarFuel fuelField;
        
        private string idField;
        
        private FullPaymentSubmission_YesNoType amendmentField;
        
        private decimal priceField;
        
        private System.DateTime availFromField;
        
        private decimal cashEquivField;
        
        private System.DateTime availToField;
        
        private bool availToFieldSpecified;
        
        private FullPaymentSubmissionEmployeeEmploymentPaymentCarFreeFuel freeFuelField;
        
        public string Make {
            get {
                return this.makeField;
            }
            set {
                this.makeField = value;
            }
        }
        
        public string CO2 {
            get {
                return this.cO2Field;
            }
            set {
                this.cO2Field = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentCarFuel Fuel {
            get {
                return this.fuelField;
            }
            set {
                this.fuelField = value;
            }
        }
        
        public string ID {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }
        
        public FullPaymentSubmission_YesNoType Amendment {
            get {
                return this.amendmentField;
            }
            set {
                this.amendmentField = value;
            }
        }
        
        public decimal Price {
            get {
                return this.priceField;
            }
            set {
                this.priceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime AvailFrom {
            get {
                return this.availFromField;
            }
            set {
                this.availFromField = value;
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
        public System.DateTime AvailTo {
            get {
                return this.availToField;
            }
            set {
                this.availToField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AvailToSpecified {
            get {
                return this.availToFieldSpecified;
            }
            set {
                this.availToFieldSpecified = value;
            }
        }
        
        public FullPaymentSubmissionEmployeeEmploymentPaymentCarFreeFuel FreeFuel {
            get {
                return this.freeFuelField;
            }
            set {
                this.freeFuelField = value;
            }
        }
    }
}
