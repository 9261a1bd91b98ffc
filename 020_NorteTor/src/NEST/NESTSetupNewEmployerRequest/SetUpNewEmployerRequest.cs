namespace NorteTor.NEST.NESTSetupNewEmployerRequest {
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerRequest")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/SetUpNewEmployerRequest", IsNullable=false)]
    public partial class SetUpNewEmployerRequest {
        
        private EmployerBasicBusinessInfoType employerBasicBusinessInfoField;
        
        private string[] employerPAYEInfoField;
        
        private PrimaryContactInfoType primaryContactInfoField;
        
        private GroupInfoType groupInfoField;
        
        /// <remarks/>
        public EmployerBasicBusinessInfoType EmployerBasicBusinessInfo {
            get {
                return this.employerBasicBusinessInfoField;
            }
            set {
                this.employerBasicBusinessInfoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("PAYEReference", Namespace="http://www.ws.nestpensions.org.uk/ns/Employer", IsNullable=false)]
        public string[] EmployerPAYEInfo {
            get {
                return this.employerPAYEInfoField;
            }
            set {
                this.employerPAYEInfoField = value;
            }
        }
        
        /// <remarks/>
        public PrimaryContactInfoType PrimaryContactInfo {
            get {
                return this.primaryContactInfoField;
            }
            set {
                this.primaryContactInfoField = value;
            }
        }
        
        /// <remarks/>
        public GroupInfoType GroupInfo {
            get {
                return this.groupInfoField;
            }
            set {
                this.groupInfoField = value;
            }
        }
    }
}
