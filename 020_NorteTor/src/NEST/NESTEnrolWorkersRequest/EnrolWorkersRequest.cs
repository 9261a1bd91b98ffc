namespace NorteTor.NEST.NESTEnrolWorkersRequest {
    using System.Xml.Serialization;
    using AddressType = NorteTor.NEST.NESTSetupNewEmployerRequest.AddressType;
    using EmployerType = NorteTor.NEST.NestUpdateContributionsRequest.EmployerType;
    using PaymentType = NorteTor.NEST.NESTRetrieveSchedulesResponse.PaymentType;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/EnrolWorkersRequest")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/EnrolWorkersRequest", IsNullable=false)]
    public partial class EnrolWorkersRequest {
        
        private EWHeaderType headerField;
        
        private MemberType[] detailField;
        
        /// <remarks/>
        public EWHeaderType Header {
            get {
                return this.headerField;
            }
            set {
                this.headerField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Detail")]
        public MemberType[] Detail {
            get {
                return this.detailField;
            }
            set {
                this.detailField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/EnrolWorkersRequest")]
    public partial class EWHeaderType {
        
        private EmployerType employerField;
        
        /// <remarks/>
        public EmployerType Employer {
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Member")]
    public partial class MemberType {
        
        private string uniqueRecordIdentifierField;
        
        private TitleType titleField;
        
        private string forenameField;
        
        private string middlenameField;
        
        private string surnameField;
        
        private System.DateTime dateOfBirthField;
        
        private GenderType genderField;
        
        private string nINumberField;
        
        private YorNType isNINumberUnavailableField;
        
        private YorNType isMemberAnOverseasNationalAwaitinganNINumberField;
        
        private string alternativeUniqueIdField;
        
        private AddressType addressField;
        
        private string workEmailAddressField;
        
        private EnrolmentTypeType enrolmentTypeField;
        
        private System.DateTime startDateField;
        
        private bool startDateFieldSpecified;
        
        private YorNType informationAboutWorkerEnrolmentReceivedField;
        
        private GroupType groupField;
        
        private PaymentType paymentSourceField;
        
        /// <remarks/>
        public string UniqueRecordIdentifier {
            get {
                return this.uniqueRecordIdentifierField;
            }
            set {
                this.uniqueRecordIdentifierField = value;
            }
        }
        
        /// <remarks/>
        public TitleType Title {
            get {
                return this.titleField;
            }
            set {
                this.titleField = value;
            }
        }
        
        /// <remarks/>
        public string Forename {
            get {
                return this.forenameField;
            }
            set {
                this.forenameField = value;
            }
        }
        
        /// <remarks/>
        public string Middlename {
            get {
                return this.middlenameField;
            }
            set {
                this.middlenameField = value;
            }
        }
        
        /// <remarks/>
        public string Surname {
            get {
                return this.surnameField;
            }
            set {
                this.surnameField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfBirth {
            get {
                return this.dateOfBirthField;
            }
            set {
                this.dateOfBirthField = value;
            }
        }
        
        /// <remarks/>
        public GenderType Gender {
            get {
                return this.genderField;
            }
            set {
                this.genderField = value;
            }
        }
        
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
        public YorNType IsNINumberUnavailable {
            get {
                return this.isNINumberUnavailableField;
            }
            set {
                this.isNINumberUnavailableField = value;
            }
        }
        
        /// <remarks/>
        public YorNType IsMemberAnOverseasNationalAwaitinganNINumber {
            get {
                return this.isMemberAnOverseasNationalAwaitinganNINumberField;
            }
            set {
                this.isMemberAnOverseasNationalAwaitinganNINumberField = value;
            }
        }
        
        /// <remarks/>
        public string AlternativeUniqueId {
            get {
                return this.alternativeUniqueIdField;
            }
            set {
                this.alternativeUniqueIdField = value;
            }
        }
        
        /// <remarks/>
        public AddressType Address {
            get {
                return this.addressField;
            }
            set {
                this.addressField = value;
            }
        }
        
        /// <remarks/>
        public string WorkEmailAddress {
            get {
                return this.workEmailAddressField;
            }
            set {
                this.workEmailAddressField = value;
            }
        }
        
        /// <remarks/>
        public EnrolmentTypeType EnrolmentType {
            get {
                return this.enrolmentTypeField;
            }
            set {
                this.enrolmentTypeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime StartDate {
            get {
                return this.startDateField;
            }
            set {
                this.startDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StartDateSpecified {
            get {
                return this.startDateFieldSpecified;
            }
            set {
                this.startDateFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public YorNType InformationAboutWorkerEnrolmentReceived {
            get {
                return this.informationAboutWorkerEnrolmentReceivedField;
            }
            set {
                this.informationAboutWorkerEnrolmentReceivedField = value;
            }
        }
        
        /// <remarks/>
        public GroupType Group {
            get {
                return this.groupField;
            }
            set {
                this.groupField = value;
            }
        }
        
        /// <remarks/>
        public PaymentType PaymentSource {
            get {
                return this.paymentSourceField;
            }
            set {
                this.paymentSourceField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public partial class GroupType {
        
        private string groupNameField;
        
        /// <remarks/>
        public string GroupName {
            get {
                return this.groupNameField;
            }
            set {
                this.groupNameField = value;
            }
        }
    }
}
