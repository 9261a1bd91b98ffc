namespace NorteTor.NEST.NESTSetupNewEmployerRequest {
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Employer")]
    public class EmployerBasicBusinessInfoType {
        
        private string organizationNameField;
        
        private System.DateTime stagingDateField;
        
        private string numberOfWorkersField;
        
        public string OrganizationName {
            get {
                return this.organizationNameField;
            }
            set {
                this.organizationNameField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime StagingDate {
            get {
                return this.stagingDateField;
            }
            set {
                this.stagingDateField = value;
            }
        }
        
        public string NumberOfWorkers {
            get {
                return this.numberOfWorkersField;
            }
            set {
                this.numberOfWorkersField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ContributionRates")]
    public class ContributionCombinationType {
        
        private decimal employerContributionField;
        
        private decimal employeeContributionField;
        
        public decimal EmployerContribution {
            get {
                return this.employerContributionField;
            }
            set {
                this.employerContributionField = value;
            }
        }
        
        public decimal EmployeeContribution {
            get {
                return this.employeeContributionField;
            }
            set {
                this.employeeContributionField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/ContributionRates")]
    public class ContributionRatesDetailType {
        
        private ContributionLevelType contributionLevelField;
        
        private EarningBasisType earningBasisField;
        
        private ContributionCombinationType contributionRateForFirstPhaseField;
        
        private ContributionCombinationType contributionRateForSecondPhaseField;
        
        private ContributionCombinationType contributionRateForSteadyStatePhaseField;
        
        private YorNType maxContributionRateAppliesField;
        
        private ContributionCombinationType maximumContributionRateField;
        
        public ContributionRatesDetailType() {
            this.contributionLevelField = ContributionLevelType.BA;
            this.earningBasisField = EarningBasisType.QE;
            this.maxContributionRateAppliesField = YorNType.N;
        }
        
        [System.ComponentModel.DefaultValueAttribute(ContributionLevelType.BA)]
        public ContributionLevelType ContributionLevel {
            get {
                return this.contributionLevelField;
            }
            set {
                this.contributionLevelField = value;
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute(EarningBasisType.QE)]
        public EarningBasisType EarningBasis {
            get {
                return this.earningBasisField;
            }
            set {
                this.earningBasisField = value;
            }
        }
        
        public ContributionCombinationType ContributionRateForFirstPhase {
            get {
                return this.contributionRateForFirstPhaseField;
            }
            set {
                this.contributionRateForFirstPhaseField = value;
            }
        }
        
        public ContributionCombinationType ContributionRateForSecondPhase {
            get {
                return this.contributionRateForSecondPhaseField;
            }
            set {
                this.contributionRateForSecondPhaseField = value;
            }
        }
        
        public ContributionCombinationType ContributionRateForSteadyStatePhase {
            get {
                return this.contributionRateForSteadyStatePhaseField;
            }
            set {
                this.contributionRateForSteadyStatePhaseField = value;
            }
        }
        
        [System.ComponentModel.DefaultValueAttribute(YorNType.N)]
        public YorNType MaxContributionRateApplies {
            get {
                return this.maxContributionRateAppliesField;
            }
            set {
                this.maxContributionRateAppliesField = value;
            }
        }
        
        public ContributionCombinationType MaximumContributionRate {
            get {
                return this.maximumContributionRateField;
            }
            set {
                this.maximumContributionRateField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public class GroupInfoType {
        
        private string groupNameField;
        
        private ContributionRatesDetailType contributionDetailsField;
        
        private FrequencyType frequencyField;
        
        private System.DateTime ePEDField;

        private bool ePEDFieldSpecified;

        private DueDateBasisType dueDateBasisField;

        private bool dueDateBasisFieldSpecified;

        private string relativeDaysAfterEPEDField;

        private SpecificDayEPEDOrAfterType specificDayEPEDOrAfterField;

        private bool specificDayEPEDOrAfterFieldSpecified;

        private string specificDayTypeField;
        
        public string GroupName {
            get {
                return this.groupNameField;
            }
            set {
                this.groupNameField = value;
            }
        }
        
        public ContributionRatesDetailType ContributionDetails {
            get {
                return this.contributionDetailsField;
            }
            set {
                this.contributionDetailsField = value;
            }
        }
        
        public FrequencyType Frequency {
            get {
                return this.frequencyField;
            }
            set {
                this.frequencyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime EPED {
            get {
                return this.ePEDField;
            }
            set {
                this.ePEDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EPEDSpecified {
            get {
                return this.ePEDFieldSpecified;
            }
            set {
                this.ePEDFieldSpecified = value;
            }
        }
        
        public DueDateBasisType DueDateBasis {
            get {
                return this.dueDateBasisField;
            }
            set {
                this.dueDateBasisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DueDateBasisSpecified {
            get {
                return this.dueDateBasisFieldSpecified;
            }
            set {
                this.dueDateBasisFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string RelativeDaysAfterEPED {
            get {
                return this.relativeDaysAfterEPEDField;
            }
            set {
                this.relativeDaysAfterEPEDField = value;
            }
        }
        
        public SpecificDayEPEDOrAfterType SpecificDayEPEDOrAfter {
            get {
                return this.specificDayEPEDOrAfterField;
            }
            set {
                this.specificDayEPEDOrAfterField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SpecificDayEPEDOrAfterSpecified {
            get {
                return this.specificDayEPEDOrAfterFieldSpecified;
            }
            set {
                this.specificDayEPEDOrAfterFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string SpecificDayType {
            get {
                return this.specificDayTypeField;
            }
            set {
                this.specificDayTypeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Address")]
    public class AddressType {
        
        private string addressLine1Field;
        
        private string addressLine2Field;
        
        private string townOrCityField;
        
        private string countyField;
        
        private string postCodeField;
        
        private string countryNameField;

        public string AddressLine1 {
            get {
                return this.addressLine1Field;
            }
            set {
                this.addressLine1Field = value;
            }
        }

        public string AddressLine2 {
            get {
                return this.addressLine2Field;
            }
            set {
                this.addressLine2Field = value;
            }
        }

        public string TownOrCity {
            get {
                return this.townOrCityField;
            }
            set {
                this.townOrCityField = value;
            }
        }
        
        public string County {
            get {
                return this.countyField;
            }
            set {
                this.countyField = value;
            }
        }
        
        public string PostCode {
            get {
                return this.postCodeField;
            }
            set {
                this.postCodeField = value;
            }
        }
        
        public string CountryName {
            get {
                return this.countryNameField;
            }
            set {
                this.countryNameField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/PrimaryContact")]
    public class PrimaryContactInfoType {
        
        private TitleType titleField;
        
        private string forenameField;
        
        private string surnameField;
        
        private AddressType addressField;
        
        private string emailAddressField;
        
        private string phoneNumberField;
        
        public TitleType Title {
            get {
                return this.titleField;
            }
            set {
                this.titleField = value;
            }
        }
        
        public string Forename {
            get {
                return this.forenameField;
            }
            set {
                this.forenameField = value;
            }
        }
        
        public string Surname {
            get {
                return this.surnameField;
            }
            set {
                this.surnameField = value;
            }
        }
        
        public AddressType Address {
            get {
                return this.addressField;
            }
            set {
                this.addressField = value;
            }
        }
        
        public string EmailAddress {
            get {
                return this.emailAddressField;
            }
            set {
                this.emailAddressField = value;
            }
        }
        
        public string PhoneNumber {
            get {
                return this.phoneNumberField;
            }
            set {
                this.phoneNumberField = value;
            }
        }
    }
}
