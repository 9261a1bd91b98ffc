namespace BRASAVEL.Functions.FPS1718 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/17-18/1")]
    public partial class FullPaymentSubmissionEmployeeEmploymentStarterSeconded {
        
        private FullPaymentSubmission_YesType itemField;
        
        private ItemChoiceType2 itemElementNameField;
        
        private FullPaymentSubmission_YesType eEACitizenField;
        
        private bool eEACitizenFieldSpecified;
        
        private FullPaymentSubmission_YesType ePM6Field;
        
        private bool ePM6FieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute("InOutUK", typeof(FullPaymentSubmission_YesType))]
        [System.Xml.Serialization.XmlElementAttribute("StayLessThan183Days", typeof(FullPaymentSubmission_YesType))]
        [System.Xml.Serialization.XmlElementAttribute("Stay183DaysOrMore", typeof(FullPaymentSubmission_YesType))]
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
}
