namespace NorteTor.NEST.NESTSetupNewEmployerResponse {
    using System.Xml.Serialization;
    using EmployerType = NorteTor.NEST.NestUpdateContributionsRequest.EmployerType;
    using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerResponse", IsNullable=false)]
    public partial class SetUpNewEmployerResponse {
        
        private EmployerType successField;
        
        private ErrorInfoType[] messagesField;
        
        /// <remarks/>
        public EmployerType Success {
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
}
