namespace NorteTor.NEST.NestUpdateContributionsRequest {
    using System.Xml.Serialization;
    using FrequencyValue = NorteTor.NEST.NESTRetrieveSchedulesResponse.FrequencyValue;
    using PaymentType = NorteTor.NEST.NESTRetrieveSchedulesResponse.PaymentType;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsRequest")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsRequest", IsNullable=false)]
    public partial class UpdateContributionsRequest {
        
        private UCHeaderType headerField;
        
        private MemberContributionType[] detailField;
        
        public UCHeaderType Header {
            get {
                return this.headerField;
            }
            set {
                this.headerField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Detail")]
        public MemberContributionType[] Detail {
            get {
                return this.detailField;
            }
            set {
                this.detailField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsRequest")]
    public partial class UCHeaderType {
        
        private EmployerType employerField;
        
        private PaymentType paymentSourceField;
        
        private FrequencyValue frequencyField;
        
        private ScheduleHeaderBulkUpdateType scheduleAndBulkUpdateDetailsField;
        
        public EmployerType Employer {
            get {
                return this.employerField;
            }
            set {
                this.employerField = value;
            }
        }
        
        public PaymentType PaymentSource {
            get {
                return this.paymentSourceField;
            }
            set {
                this.paymentSourceField = value;
            }
        }
        
        public FrequencyValue Frequency {
            get {
                return this.frequencyField;
            }
            set {
                this.frequencyField = value;
            }
        }
        
        public ScheduleHeaderBulkUpdateType ScheduleAndBulkUpdateDetails {
            get {
                return this.scheduleAndBulkUpdateDetailsField;
            }
            set {
                this.scheduleAndBulkUpdateDetailsField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Employer")]
    public partial class EmployerType {
        
        private string nESTEmployerReferenceNumberField;
        
        public string NESTEmployerReferenceNumber {
            get {
                return this.nESTEmployerReferenceNumberField;
            }
            set {
                this.nESTEmployerReferenceNumberField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Member")]
    public partial class OptOutDetails {
        
        private string optOutReferenceNumberField;
        
        private YorNType optOutNoticeReceivedInTimeField;
        
        private bool optOutNoticeReceivedInTimeFieldSpecified;
        
        public string OptOutReferenceNumber {
            get {
                return this.optOutReferenceNumberField;
            }
            set {
                this.optOutReferenceNumberField = value;
            }
        }
        
        public YorNType OptOutNoticeReceivedInTime {
            get {
                return this.optOutNoticeReceivedInTimeField;
            }
            set {
                this.optOutNoticeReceivedInTimeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OptOutNoticeReceivedInTimeSpecified {
            get {
                return this.optOutNoticeReceivedInTimeFieldSpecified;
            }
            set {
                this.optOutNoticeReceivedInTimeFieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public partial class ContributionReasonDetailType {
        
        private decimal pensionableEarningsField;
        
        private bool pensionableEarningsFieldSpecified;
        
        private decimal employerContributionField;
        
        private bool employerContributionFieldSpecified;
        
        private decimal memberContributionField;
        
        private bool memberContributionFieldSpecified;
        
        public decimal PensionableEarnings {
            get {
                return this.pensionableEarningsField;
            }
            set {
                this.pensionableEarningsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PensionableEarningsSpecified {
            get {
                return this.pensionableEarningsFieldSpecified;
            }
            set {
                this.pensionableEarningsFieldSpecified = value;
            }
        }
        
        public decimal EmployerContribution {
            get {
                return this.employerContributionField;
            }
            set {
                this.employerContributionField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmployerContributionSpecified {
            get {
                return this.employerContributionFieldSpecified;
            }
            set {
                this.employerContributionFieldSpecified = value;
            }
        }
        
        public decimal MemberContribution {
            get {
                return this.memberContributionField;
            }
            set {
                this.memberContributionField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MemberContributionSpecified {
            get {
                return this.memberContributionFieldSpecified;
            }
            set {
                this.memberContributionFieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public partial class UCGroupType {
        
        private string newOrSecondGroupNameField;
        
        private System.DateTime groupChangeEffectiveDateField;
        
        private bool groupChangeEffectiveDateFieldSpecified;
        
        public string NewOrSecondGroupName {
            get {
                return this.newOrSecondGroupNameField;
            }
            set {
                this.newOrSecondGroupNameField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime GroupChangeEffectiveDate {
            get {
                return this.groupChangeEffectiveDateField;
            }
            set {
                this.groupChangeEffectiveDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GroupChangeEffectiveDateSpecified {
            get {
                return this.groupChangeEffectiveDateFieldSpecified;
            }
            set {
                this.groupChangeEffectiveDateFieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public partial class MemberEarningsType {
        
        private decimal employeeEarningsFamilyLeaveField;
        
        public decimal EmployeeEarningsFamilyLeave {
            get {
                return this.employeeEarningsFamilyLeaveField;
            }
            set {
                this.employeeEarningsFamilyLeaveField = value;
            }
        }
    }
}
