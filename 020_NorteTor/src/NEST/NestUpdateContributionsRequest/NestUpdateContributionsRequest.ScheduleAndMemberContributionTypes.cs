namespace NorteTor.NEST.NestUpdateContributionsRequest {
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public partial class ScheduleHeaderBulkUpdateType {
        
        private System.DateTime earningsPeriodStartDateField;
        
        private bool earningsPeriodStartDateFieldSpecified;
        
        private System.DateTime earningsPeriodEndDateField;
        
        private System.DateTime dueDateField;
        
        private bool dueDateFieldSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime EarningsPeriodStartDate {
            get {
                return this.earningsPeriodStartDateField;
            }
            set {
                this.earningsPeriodStartDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EarningsPeriodStartDateSpecified {
            get {
                return this.earningsPeriodStartDateFieldSpecified;
            }
            set {
                this.earningsPeriodStartDateFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime EarningsPeriodEndDate {
            get {
                return this.earningsPeriodEndDateField;
            }
            set {
                this.earningsPeriodEndDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DueDate {
            get {
                return this.dueDateField;
            }
            set {
                this.dueDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DueDateSpecified {
            get {
                return this.dueDateFieldSpecified;
            }
            set {
                this.dueDateFieldSpecified = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/UpdateContributionsRequest")]
    public partial class MemberContributionType {
        
        private ContributionMemberDetailsType memberField;
        
        private ContributionDetailType scheduleField;
        
        private ContributionReasonsRelatedFieldsType contributionReasonsRelatedFieldsField;
        
        /// <remarks/>
        public ContributionMemberDetailsType Member {
            get {
                return this.memberField;
            }
            set {
                this.memberField = value;
            }
        }
        
        /// <remarks/>
        public ContributionDetailType Schedule {
            get {
                return this.scheduleField;
            }
            set {
                this.scheduleField = value;
            }
        }
        
        /// <remarks/>
        public ContributionReasonsRelatedFieldsType ContributionReasonsRelatedFields {
            get {
                return this.contributionReasonsRelatedFieldsField;
            }
            set {
                this.contributionReasonsRelatedFieldsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Member")]
    public partial class ContributionMemberDetailsType {
        
        private string uniqueRecordIdentifierField;
        
        private string surnameField;
        
        private string nINumberField;
        
        private string alternativeUniqueIdField;
        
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
        public string Surname {
            get {
                return this.surnameField;
            }
            set {
                this.surnameField = value;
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
        public string AlternativeUniqueId {
            get {
                return this.alternativeUniqueIdField;
            }
            set {
                this.alternativeUniqueIdField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public partial class ContributionDetailType {
        
        private decimal pensionableEarningsField;
        
        private decimal employerContributionField;
        
        private bool employerContributionFieldSpecified;
        
        private decimal memberContributionField;
        
        private bool memberContributionFieldSpecified;
        
        /// <remarks/>
        public decimal PensionableEarnings {
            get {
                return this.pensionableEarningsField;
            }
            set {
                this.pensionableEarningsField = value;
            }
        }
        
        /// <remarks/>
        public decimal EmployerContribution {
            get {
                return this.employerContributionField;
            }
            set {
                this.employerContributionField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmployerContributionSpecified {
            get {
                return this.employerContributionFieldSpecified;
            }
            set {
                this.employerContributionFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public decimal MemberContribution {
            get {
                return this.memberContributionField;
            }
            set {
                this.memberContributionField = value;
            }
        }
        
        /// <remarks/>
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public partial class ContributionReasonsRelatedFieldsType {
        
        private ContributionReasonType reasonField;
        
        private bool reasonFieldSpecified;
        
        private MemberEarningsType memberEarningsForFamilyLeaveField;
        
        private OptOutDetails optOutDetailsField;
        
        /// <remarks/>
        public ContributionReasonType Reason {
            get {
                return this.reasonField;
            }
            set {
                this.reasonField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ReasonSpecified {
            get {
                return this.reasonFieldSpecified;
            }
            set {
                this.reasonFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public MemberEarningsType MemberEarningsForFamilyLeave {
            get {
                return this.memberEarningsForFamilyLeaveField;
            }
            set {
                this.memberEarningsForFamilyLeaveField = value;
            }
        }
        
        /// <remarks/>
        public OptOutDetails OptOutDetails {
            get {
                return this.optOutDetailsField;
            }
            set {
                this.optOutDetailsField = value;
            }
        }
    }
}
