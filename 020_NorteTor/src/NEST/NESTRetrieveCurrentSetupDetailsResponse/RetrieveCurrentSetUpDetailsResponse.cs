namespace NorteTor.NEST.NESTRetrieveCurrentSetupDetailsResponse {
    using System.Xml.Serialization;
    using ContributionCombinationType = NorteTor.NEST.NESTSetupNewEmployerRequest.ContributionCombinationType;
    using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveCurrentSetUpDetailsResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveCurrentSetUpDetailsResponse", IsNullable=false)]
    public partial class RetrieveCurrentSetUpDetailsResponse {
        
        private GPHeaderType headerField;
        
        private CSDGroupInfoType[] groupField;
        
        private PaymentInfoType[] paymentSourceField;
        
        private ErrorInfoType[] messagesField;
        
        /// <remarks/>
        public GPHeaderType Header {
            get {
                return this.headerField;
            }
            set {
                this.headerField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Group")]
        public CSDGroupInfoType[] Group {
            get {
                return this.groupField;
            }
            set {
                this.groupField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PaymentSource")]
        public PaymentInfoType[] PaymentSource {
            get {
                return this.paymentSourceField;
            }
            set {
                this.paymentSourceField = value;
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Response")]
    public partial class GPHeaderType {
        
        private GPEmployerHeaderType employerField;
        
        /// <remarks/>
        public GPEmployerHeaderType Employer {
            get {
                return this.employerField;
            }
            set {
                this.employerField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Employer")]
    public partial class GPEmployerHeaderType {
        
        private string nESTEmployerReferenceNumberField;
        
        /// <remarks/>
        public string NESTEmployerReferenceNumber {
            get {
                return this.nESTEmployerReferenceNumberField;
            }
            set {
                this.nESTEmployerReferenceNumberField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public partial class CSDGroupInfoType {
        
        private string groupNameField;
        
        private string groupUniqueReferenceField;
        
        private ContributionRatesDetailType contributionDetailsField;
        
        private FrequencyType frequencyField;
        
        /// <remarks/>
        public string GroupName {
            get {
                return this.groupNameField;
            }
            set {
                this.groupNameField = value;
            }
        }
        
        /// <remarks/>
        public string GroupUniqueReference {
            get {
                return this.groupUniqueReferenceField;
            }
            set {
                this.groupUniqueReferenceField = value;
            }
        }
        
        /// <remarks/>
        public ContributionRatesDetailType ContributionDetails {
            get {
                return this.contributionDetailsField;
            }
            set {
                this.contributionDetailsField = value;
            }
        }
        
        /// <remarks/>
        public FrequencyType Frequency {
            get {
                return this.frequencyField;
            }
            set {
                this.frequencyField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ContributionRates")]
    public partial class ContributionRatesDetailType {
        
        private ContributionLevelType contributionLevelField;
        
        private EarningBasisType earningBasisField;
        
        private ContributionCombinationType contributionRateForFirstPhaseField;
        
        private ContributionCombinationType contributionRateForSecondPhaseField;
        
        private ContributionCombinationType contributionRateForSteadyStatePhaseField;
        
        /// <remarks/>
        public ContributionLevelType ContributionLevel {
            get {
                return this.contributionLevelField;
            }
            set {
                this.contributionLevelField = value;
            }
        }
        
        /// <remarks/>
        public EarningBasisType EarningBasis {
            get {
                return this.earningBasisField;
            }
            set {
                this.earningBasisField = value;
            }
        }
        
        /// <remarks/>
        public ContributionCombinationType ContributionRateForFirstPhase {
            get {
                return this.contributionRateForFirstPhaseField;
            }
            set {
                this.contributionRateForFirstPhaseField = value;
            }
        }
        
        /// <remarks/>
        public ContributionCombinationType ContributionRateForSecondPhase {
            get {
                return this.contributionRateForSecondPhaseField;
            }
            set {
                this.contributionRateForSecondPhaseField = value;
            }
        }
        
        /// <remarks/>
        public ContributionCombinationType ContributionRateForSteadyStatePhase {
            get {
                return this.contributionRateForSteadyStatePhaseField;
            }
            set {
                this.contributionRateForSteadyStatePhaseField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/PaymentSource")]
    public partial class PaymentInfoType {
        
        private string paymentSourceNameField;
        
        private string paymentSourceUniqueReferenceField;
        
        /// <remarks/>
        public string PaymentSourceName {
            get {
                return this.paymentSourceNameField;
            }
            set {
                this.paymentSourceNameField = value;
            }
        }
        
        /// <remarks/>
        public string PaymentSourceUniqueReference {
            get {
                return this.paymentSourceUniqueReferenceField;
            }
            set {
                this.paymentSourceUniqueReferenceField = value;
            }
        }
    }
}
