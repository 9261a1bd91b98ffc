namespace NorteTor.PensionSync {
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    [System.Xml.Serialization.XmlRootAttribute("PAPDISDocument", Namespace="http://www.papdis.org/schema/PAPDISDocument/v1", IsNullable=false)]
    public partial class PAPDISDocumentType {
        
        private string documentIdField;
        
        private string intermediaryIdField;
        
        private bool doNotDeliverField;
        
        private PensionProviderType pensionProviderField;
        
        /// <remarks/>
        public string DocumentId {
            get {
                return this.documentIdField;
            }
            set {
                this.documentIdField = value;
            }
        }
        
        /// <remarks/>
        public string IntermediaryId {
            get {
                return this.intermediaryIdField;
            }
            set {
                this.intermediaryIdField = value;
            }
        }
        
        /// <remarks/>
        public bool DoNotDeliver {
            get {
                return this.doNotDeliverField;
            }
            set {
                this.doNotDeliverField = value;
            }
        }
        
        /// <remarks/>
        public PensionProviderType PensionProvider {
            get {
                return this.pensionProviderField;
            }
            set {
                this.pensionProviderField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class PensionProviderType {
        
        private string destinationIdField;
        
        private EmployerType[] employersField;
        
        /// <remarks/>
        public string DestinationId {
            get {
                return this.destinationIdField;
            }
            set {
                this.destinationIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Employer", Namespace="http://www.papdis.org/schema/PAPDISDocument/v1", IsNullable=false)]
        public EmployerType[] Employers {
            get {
                return this.employersField;
            }
            set {
                this.employersField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class EmployerType {
        
        private string employerIdField;
        
        private PayrollPeriodType payrollPeriodField;
        
        /// <remarks/>
        public string EmployerId {
            get {
                return this.employerIdField;
            }
            set {
                this.employerIdField = value;
            }
        }
        
        /// <remarks/>
        public PayrollPeriodType PayrollPeriod {
            get {
                return this.payrollPeriodField;
            }
            set {
                this.payrollPeriodField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class PayrollPeriodType {
        
        private System.DateTime payPeriodStartDateField;
        
        private System.DateTime payPeriodEndDateField;
        
        private FrequencyCodeType frequencyCodeField;
        
        private EmployeeType[] employeesField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PayPeriodStartDate {
            get {
                return this.payPeriodStartDateField;
            }
            set {
                this.payPeriodStartDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PayPeriodEndDate {
            get {
                return this.payPeriodEndDateField;
            }
            set {
                this.payPeriodEndDateField = value;
            }
        }
        
        /// <remarks/>
        public FrequencyCodeType FrequencyCode {
            get {
                return this.frequencyCodeField;
            }
            set {
                this.frequencyCodeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Employee", Namespace="http://www.papdis.org/schema/PAPDISDocument/v1", IsNullable=false)]
        public EmployeeType[] Employees {
            get {
                return this.employeesField;
            }
            set {
                this.employeesField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class EmployeeType {
        
        private IdentityType identityField;
        
        private AssessmentType assessmentField;
        
        private ContributionType contributionField;
        
        private ExitType exitField;
        
        /// <remarks/>
        public IdentityType Identity {
            get {
                return this.identityField;
            }
            set {
                this.identityField = value;
            }
        }
        
        /// <remarks/>
        public AssessmentType Assessment {
            get {
                return this.assessmentField;
            }
            set {
                this.assessmentField = value;
            }
        }
        
        /// <remarks/>
        public ContributionType Contribution {
            get {
                return this.contributionField;
            }
            set {
                this.contributionField = value;
            }
        }
        
        /// <remarks/>
        public ExitType Exit {
            get {
                return this.exitField;
            }
            set {
                this.exitField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class IdentityType {
        
        private string employeeIdField;
        
        private string titleField;
        
        private string forenameField;
        
        private string surnameField;
        
        private System.DateTime birthDateField;
        
        private GenderType genderField;
        
        private string nationalInsuranceNumberField;
        
        private string memberPlanNumberField;
        
        private string addressLine1Field;
        
        private string addressLine2Field;
        
        private string addressLine3Field;
        
        private string addressLine4Field;
        
        private string postcodeField;
        
        private string countryField;
        
        private string emailAddressField;
        
        /// <remarks/>
        public string EmployeeId {
            get {
                return this.employeeIdField;
            }
            set {
                this.employeeIdField = value;
            }
        }
        
        /// <remarks/>
        public string Title {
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
        public System.DateTime BirthDate {
            get {
                return this.birthDateField;
            }
            set {
                this.birthDateField = value;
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
        public string NationalInsuranceNumber {
            get {
                return this.nationalInsuranceNumberField;
            }
            set {
                this.nationalInsuranceNumberField = value;
            }
        }
        
        /// <remarks/>
        public string MemberPlanNumber {
            get {
                return this.memberPlanNumberField;
            }
            set {
                this.memberPlanNumberField = value;
            }
        }
        
        /// <remarks/>
        public string AddressLine1 {
            get {
                return this.addressLine1Field;
            }
            set {
                this.addressLine1Field = value;
            }
        }
        
        /// <remarks/>
        public string AddressLine2 {
            get {
                return this.addressLine2Field;
            }
            set {
                this.addressLine2Field = value;
            }
        }
        
        /// <remarks/>
        public string AddressLine3 {
            get {
                return this.addressLine3Field;
            }
            set {
                this.addressLine3Field = value;
            }
        }
        
        /// <remarks/>
        public string AddressLine4 {
            get {
                return this.addressLine4Field;
            }
            set {
                this.addressLine4Field = value;
            }
        }
        
        /// <remarks/>
        public string Postcode {
            get {
                return this.postcodeField;
            }
            set {
                this.postcodeField = value;
            }
        }
        
        /// <remarks/>
        public string Country {
            get {
                return this.countryField;
            }
            set {
                this.countryField = value;
            }
        }
        
        /// <remarks/>
        public string EmailAddress {
            get {
                return this.emailAddressField;
            }
            set {
                this.emailAddressField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class AssessmentType {
        
        private int assessmentCodeField;
        
        private bool assessmentCodeFieldSpecified;
        
        private int eventCodeField;
        
        private bool eventCodeFieldSpecified;
        
        private System.DateTime eventDateField;
        
        private bool eventDateFieldSpecified;
        
        /// <remarks/>
        public int AssessmentCode {
            get {
                return this.assessmentCodeField;
            }
            set {
                this.assessmentCodeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AssessmentCodeSpecified {
            get {
                return this.assessmentCodeFieldSpecified;
            }
            set {
                this.assessmentCodeFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int EventCode {
            get {
                return this.eventCodeField;
            }
            set {
                this.eventCodeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EventCodeSpecified {
            get {
                return this.eventCodeFieldSpecified;
            }
            set {
                this.eventCodeFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime EventDate {
            get {
                return this.eventDateField;
            }
            set {
                this.eventDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EventDateSpecified {
            get {
                return this.eventDateFieldSpecified;
            }
            set {
                this.eventDateFieldSpecified = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class ContributionType {
        
        private decimal pensionableEarningsAmountField;
        
        private decimal employerContributionsAmountField;
        
        private bool employerContributionsAmountFieldSpecified;
        
        private decimal employerContributionsPercentField;
        
        private bool employerContributionsPercentFieldSpecified;
        
        private decimal employeeContributionsAmountField;
        
        private bool employeeContributionsAmountFieldSpecified;
        
        private decimal employeeContributionsPercentField;
        
        private bool employeeContributionsPercentFieldSpecified;
        
        private decimal additionalVoluntaryContributionsAmountField;
        
        private bool additionalVoluntaryContributionsAmountFieldSpecified;
        
        private decimal additionalVoluntaryContributionsPercentField;
        
        private bool additionalVoluntaryContributionsPercentFieldSpecified;
        
        private bool salarySacrificeIndicatorField;
        
        private bool salarySacrificeIndicatorFieldSpecified;
        
        private EmployeeContributionTaxReliefType employeeContributionTaxReliefField;
        
        /// <remarks/>
        public decimal PensionableEarningsAmount {
            get {
                return this.pensionableEarningsAmountField;
            }
            set {
                this.pensionableEarningsAmountField = value;
            }
        }
        
        /// <remarks/>
        public decimal EmployerContributionsAmount {
            get {
                return this.employerContributionsAmountField;
            }
            set {
                this.employerContributionsAmountField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmployerContributionsAmountSpecified {
            get {
                return this.employerContributionsAmountFieldSpecified;
            }
            set {
                this.employerContributionsAmountFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public decimal EmployerContributionsPercent {
            get {
                return this.employerContributionsPercentField;
            }
            set {
                this.employerContributionsPercentField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmployerContributionsPercentSpecified {
            get {
                return this.employerContributionsPercentFieldSpecified;
            }
            set {
                this.employerContributionsPercentFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public decimal EmployeeContributionsAmount {
            get {
                return this.employeeContributionsAmountField;
            }
            set {
                this.employeeContributionsAmountField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmployeeContributionsAmountSpecified {
            get {
                return this.employeeContributionsAmountFieldSpecified;
            }
            set {
                this.employeeContributionsAmountFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public decimal EmployeeContributionsPercent {
            get {
                return this.employeeContributionsPercentField;
            }
            set {
                this.employeeContributionsPercentField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EmployeeContributionsPercentSpecified {
            get {
                return this.employeeContributionsPercentFieldSpecified;
            }
            set {
                this.employeeContributionsPercentFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public decimal AdditionalVoluntaryContributionsAmount {
            get {
                return this.additionalVoluntaryContributionsAmountField;
            }
            set {
                this.additionalVoluntaryContributionsAmountField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AdditionalVoluntaryContributionsAmountSpecified {
            get {
                return this.additionalVoluntaryContributionsAmountFieldSpecified;
            }
            set {
                this.additionalVoluntaryContributionsAmountFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public decimal AdditionalVoluntaryContributionsPercent {
            get {
                return this.additionalVoluntaryContributionsPercentField;
            }
            set {
                this.additionalVoluntaryContributionsPercentField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AdditionalVoluntaryContributionsPercentSpecified {
            get {
                return this.additionalVoluntaryContributionsPercentFieldSpecified;
            }
            set {
                this.additionalVoluntaryContributionsPercentFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool SalarySacrificeIndicator {
            get {
                return this.salarySacrificeIndicatorField;
            }
            set {
                this.salarySacrificeIndicatorField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SalarySacrificeIndicatorSpecified {
            get {
                return this.salarySacrificeIndicatorFieldSpecified;
            }
            set {
                this.salarySacrificeIndicatorFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public EmployeeContributionTaxReliefType EmployeeContributionTaxRelief {
            get {
                return this.employeeContributionTaxReliefField;
            }
            set {
                this.employeeContributionTaxReliefField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public partial class ExitType {
        
        private System.DateTime exitDateField;
        
        private bool exitDateFieldSpecified;
        
        private int exitReasonCodeField;
        
        private bool exitReasonCodeFieldSpecified;
        
        private System.DateTime aEOptOutDateField;
        
        private bool aEOptOutDateFieldSpecified;
        
        private string aEOptOutReferenceField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime ExitDate {
            get {
                return this.exitDateField;
            }
            set {
                this.exitDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ExitDateSpecified {
            get {
                return this.exitDateFieldSpecified;
            }
            set {
                this.exitDateFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int ExitReasonCode {
            get {
                return this.exitReasonCodeField;
            }
            set {
                this.exitReasonCodeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ExitReasonCodeSpecified {
            get {
                return this.exitReasonCodeFieldSpecified;
            }
            set {
                this.exitReasonCodeFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime AEOptOutDate {
            get {
                return this.aEOptOutDateField;
            }
            set {
                this.aEOptOutDateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AEOptOutDateSpecified {
            get {
                return this.aEOptOutDateFieldSpecified;
            }
            set {
                this.aEOptOutDateFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string AEOptOutReference {
            get {
                return this.aEOptOutReferenceField;
            }
            set {
                this.aEOptOutReferenceField = value;
            }
        }
    }
}
