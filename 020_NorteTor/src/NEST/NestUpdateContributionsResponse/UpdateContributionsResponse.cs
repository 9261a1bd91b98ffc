namespace NorteTor.NEST.NestUpdateContributionsResponse {
    using System.Xml.Serialization;
    using RetrieveSchedulesDetailsType = NorteTor.NEST.NESTRetrieveSchedulesResponse.RetrieveSchedulesDetailsType;
    using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsResponse", IsNullable=false)]
    public partial class UpdateContributionsResponse {
        
        private UCResponseHeaderType headerField;
        
        private AmountAndCountsType amountAndCountsField;
        
        private ErrorInfoType[] messagesField;
        
        /// <remarks/>
        public UCResponseHeaderType Header {
            get {
                return this.headerField;
            }
            set {
                this.headerField = value;
            }
        }
        
        /// <remarks/>
        public AmountAndCountsType AmountAndCounts {
            get {
                return this.amountAndCountsField;
            }
            set {
                this.amountAndCountsField = value;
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsResponse")]
    public partial class UCResponseHeaderType {
        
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsResponse")]
    public partial class AmountAndCountsType {
        
        private decimal totalAmountPayableField;
        
        /// <remarks/>
        public decimal TotalAmountPayable {
            get {
                return this.totalAmountPayableField;
            }
            set {
                this.totalAmountPayableField = value;
            }
        }
    }
}
