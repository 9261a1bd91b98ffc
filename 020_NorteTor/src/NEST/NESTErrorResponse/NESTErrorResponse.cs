namespace NorteTor.NEST.NESTErrorResponse {
    using System.Xml.Serialization;
    using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/ErrorResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ErrorResponse", IsNullable=false)]
    public partial class ErrorResponse {
        
        private ErrorInfoType[] messagesField;
        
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
