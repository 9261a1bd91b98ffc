namespace NorteTor.NEST.NESTRetrieveOptOutsResponse {
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveOptOutsResponse")]
    public partial class OptOutMemberType {
        
        private string nINumberField;
        
        private System.DateTime optOutNotificationDateField;
        
        /// <remarks/>
        public string NINumber {
            get {
                return this.nINumberField;
            }
            set {
                this.nINumberField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime OptOutNotificationDate {
            get {
                return this.optOutNotificationDateField;
            }
            set {
                this.optOutNotificationDateField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveOptOutsResponse")]
    public partial class TotalOptOutDetailsType {
    }
}
