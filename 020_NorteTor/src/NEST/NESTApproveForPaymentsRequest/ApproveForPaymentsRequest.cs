namespace NorteTor.NEST.NESTApproveForPaymentsRequest {
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentRequest")]
    [XmlRootAttribute("ApproveForPaymentRequest", Namespace="http://www.ws.nestpensions.org.uk/ns/ApproveForPaymentRequest", IsNullable=false)]
    public class ApproveForPaymentRequest {
        
        private EmployerType employerField;
        
        private APRequestScheduleType scheduleField;
        
        /// <remarks/>
        public EmployerType Employer {
            get {
                return this.employerField;
            }
            set {
                this.employerField = value;
            }
        }
        
        /// <remarks/>
        public APRequestScheduleType Schedule {
            set {
                this.scheduleField = value;
            }
            get {
                return this.scheduleField;
            }
        }
    }


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Employer")]
    public class EmployerType {
        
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public class APRequestScheduleType {
        
        private string scheduleRefNumberField;
        
        private decimal totalAmountPayableField;
        
        private YorNType bulkUpdateToNoContributionDueFlagField;
        
        private bool bulkUpdateToNoContributionDueFlagFieldSpecified;

        /// <remarks/>
        public string ScheduleRefNumber {
            get {
                return this.scheduleRefNumberField;
            }
            set {
                this.scheduleRefNumberField = value;
            }
        }
        
        /// <remarks/>
        public decimal TotalAmountPayable {
            get {
                return this.totalAmountPayableField;
            }
            set {
                this.totalAmountPayableField = value;
            }
        }
        
        /// <remarks/>
        public YorNType BulkUpdateToNoContributionDueFlag {
            get {
                return this.bulkUpdateToNoContributionDueFlagField;
            }
            set {
                this.bulkUpdateToNoContributionDueFlagField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BulkUpdateToNoContributionDueFlagSpecified {
            get {
                return this.bulkUpdateToNoContributionDueFlagFieldSpecified;
            }
            set {
                this.bulkUpdateToNoContributionDueFlagFieldSpecified = value;
            }
        }
    }

}
