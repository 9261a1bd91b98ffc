using System.Xml.Serialization;
using System;
namespace BRASAVEL.Functions.FPS1617
{
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2", IsNullable = false)]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    public class IRenvelope
    {

        private IRheader iRheaderField;

        private FullPaymentSubmission fullPaymentSubmissionField;

        public IRheader IRheader
        {
            get
            {
                return this.iRheaderField;
            }
            set
            {
                this.iRheaderField = value;
            }
        }

        public FullPaymentSubmission FullPaymentSubmission
        {
            get
            {
                return this.fullPaymentSubmissionField;
            }
            set
            {
                this.fullPaymentSubmissionField = value;
            }
        }
    }
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2", IsNullable = false)]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    public class IRheader
    {

        private IRheaderKey[] keysField;

        private System.DateTime periodEndField;

        private IRheaderPrincipal principalField;

        private IRheaderAgent agentField;

        private IRheaderDefaultCurrency defaultCurrencyField;

        private bool defaultCurrencyFieldSpecified;

        private IRheaderManifest manifestField;

        private IRheaderIRmark iRmarkField;

        private IRheaderSender senderField;

        [System.Xml.Serialization.XmlArrayItemAttribute("Key", IsNullable = false)]
        public IRheaderKey[] Keys
        {
            get
            {
                return this.keysField;
            }
            set
            {
                this.keysField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime PeriodEnd
        {
            get
            {
                return this.periodEndField;
            }
            set
            {
                this.periodEndField = value;
            }
        }

        public IRheaderPrincipal Principal
        {
            get
            {
                return this.principalField;
            }
            set
            {
                this.principalField = value;
            }
        }

        public IRheaderAgent Agent
        {
            get
            {
                return this.agentField;
            }
            set
            {
                this.agentField = value;
            }
        }

        public IRheaderDefaultCurrency DefaultCurrency
        {
            get
            {
                return this.defaultCurrencyField;
            }
            set
            {
                this.defaultCurrencyField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DefaultCurrencySpecified
        {
            get
            {
                return this.defaultCurrencyFieldSpecified;
            }
            set
            {
                this.defaultCurrencyFieldSpecified = value;
            }
        }

        public IRheaderManifest Manifest
        {
            get
            {
                return this.manifestField;
            }
            set
            {
                this.manifestField = value;
            }
        }

        public IRheaderIRmark IRmark
        {
            get
            {
                return this.iRmarkField;
            }
            set
            {
                this.iRmarkField = value;
            }
        }

        public IRheaderSender Sender
        {
            get
            {
                return this.senderField;
            }
            set
            {
                this.senderField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class IRheaderKey
    {

        private string typeField;

        private string valueField;

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string Type
        {
            get
            {
                return this.typeField;
            }
            set
            {
                this.typeField = value;
            }
        }

        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }


    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.govtalk.gov.uk/taxation/PAYE/RTI/FullPaymentSubmission/16-17/2")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class FullPaymentSubmission_TelephoneStructure
    {
        private string numberField;

        private string extensionField;

        private FullPaymentSubmission_WorkHomeType typeField;

        private bool typeFieldSpecified;

        private FullPaymentSubmission_YesNoType mobileField;

        private bool mobileFieldSpecified;

        private FullPaymentSubmission_YesNoType preferredField;

        private bool preferredFieldSpecified;

        public string Number
        {
            get
            {
                return this.numberField;
            }
            set
            {
                this.numberField = value;
            }
        }

        public string Extension
        {
            get
            {
                return this.extensionField;
            }
            set
            {
                this.extensionField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public FullPaymentSubmission_WorkHomeType Type
        {
            get
            {
                return this.typeField;
            }
            set
            {
                this.typeField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypeSpecified
        {
            get
            {
                return this.typeFieldSpecified;
            }
            set
            {
                this.typeFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public FullPaymentSubmission_YesNoType Mobile
        {
            get
            {
                return this.mobileField;
            }
            set
            {
                this.mobileField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MobileSpecified
        {
            get
            {
                return this.mobileFieldSpecified;
            }
            set
            {
                this.mobileFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public FullPaymentSubmission_YesNoType Preferred
        {
            get
            {
                return this.preferredField;
            }
            set
            {
                this.preferredField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PreferredSpecified
        {
            get
            {
                return this.preferredFieldSpecified;
            }
            set
            {
                this.preferredFieldSpecified = value;
            }
        }
    }

}
