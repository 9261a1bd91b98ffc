namespace NorteTor.NEST.NESTApproveForPaymentsResponse {
    using System.Xml.Serialization;
    using RetrieveSchedulesDetailsType = NorteTor.NEST.NESTRetrieveSchedulesResponse.RetrieveSchedulesDetailsType;
    using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentResponse", IsNullable=false)]
    public partial class ApproveForPaymentResponse {
        
        private APResponseHeaderType headerField;
        
        private APSuccessType successField;
        
        private ErrorInfoType[] messagesField;
        
        /// <remarks/>
        public APResponseHeaderType Header {
            get {
                return this.headerField;
            }
            set {
                this.headerField = value;
            }
        }
        
        /// <remarks/>
        public APSuccessType Success {
            get {
                return this.successField;
            }
            set {
                this.successField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Record", Namespace="http://www.ws.nestpensions.org.uk/ns/Message", IsNullable=false)]
        public ErrorInfoType[] Messages {
            get {
                return this.messagesField;
            }
            set {
                this.messagesField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentResponse")]
    public partial class APResponseHeaderType {
        
        private RetrieveSchedulesDetailsType scheduleField;
        
        /// <remarks/>
        public RetrieveSchedulesDetailsType Schedule {
            get {
                return this.scheduleField;
            }
            set {
                this.scheduleField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentResponse")]
    public partial class APSuccessType {
        
        private decimal amountToBePaidField;
        
        /// <remarks/>
        public decimal AmountToBePaid {
            get {
                return this.amountToBePaidField;
            }
            set {
                this.amountToBePaidField = value;
            }
        }
    }
}
