using System;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTRetrieveSchedulesResponse
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://www.ws.nestpensions.org.uk/ns/RetrieveSchedulesResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/RetrieveSchedulesResponse", IsNullable = false)]
    public class RetrieveSchedulesResponse
    {

        private HeaderInputDetailsType headerField;

        private ScheduleDetailsType[] scheduleDetailsField;

        private ErrorInfoType[] messagesField;

        public HeaderInputDetailsType Header
        {
            get
            {
                return this.headerField;
            }
            set
            {
                this.headerField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("ScheduleDetails")]
        public ScheduleDetailsType[] ScheduleDetails
        {
            get
            {
                return this.scheduleDetailsField;
            }
            set
            {
                this.scheduleDetailsField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("Record", Namespace = "http://www.ws.nestpensions.org.uk/ns/Message", IsNullable = false)]
        public ErrorInfoType[] Messages
        {
            get
            {
                return this.messagesField;
            }
            set
            {
                this.messagesField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Response")]
    public class HeaderInputDetailsType : ResponseHeaderType
    {

        private System.DateTime fromDateField;

        private bool fromDateFieldSpecified;

        private System.DateTime toDateField;

        private bool toDateFieldSpecified;

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime FromDate
        {
            get
            {
                return this.fromDateField;
            }
            set
            {
                this.fromDateField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool FromDateSpecified
        {
            get
            {
                return this.fromDateFieldSpecified;
            }
            set
            {
                this.fromDateFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime ToDate
        {
            get
            {
                return this.toDateField;
            }
            set
            {
                this.toDateField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ToDateSpecified
        {
            get
            {
                return this.toDateFieldSpecified;
            }
            set
            {
                this.toDateFieldSpecified = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Response")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(HeaderInputDetailsType))]
    public class ResponseHeaderType
    {

        private string acknowledgementIDField;

        private EmployerType employerField;

        [System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
        public string AcknowledgementID
        {
            get
            {
                return this.acknowledgementIDField;
            }
            set
            {
                this.acknowledgementIDField = value;
            }
        }

        public EmployerType Employer
        {
            get
            {
                return this.employerField;
            }
            set
            {
                this.employerField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Message")]
    public class ErrorInfoType
    {

        private ErrorType[] errorField;

        private InfoType[] infoField;

        private string uniqueRecordIdentifierField;

        private string attributeNameField;

        [System.Xml.Serialization.XmlElementAttribute("Error")]
        public ErrorType[] Error
        {
            get
            {
                return this.errorField;
            }
            set
            {
                this.errorField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("Info")]
        public InfoType[] Info
        {
            get
            {
                return this.infoField;
            }
            set
            {
                this.infoField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string UniqueRecordIdentifier
        {
            get
            {
                return this.uniqueRecordIdentifierField;
            }
            set
            {
                this.uniqueRecordIdentifierField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string AttributeName
        {
            get
            {
                return this.attributeNameField;
            }
            set
            {
                this.attributeNameField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Message")]
    public class ErrorType
    {

        private string errorCodeField;

        private string errorMessageField;

        public string ErrorCode
        {
            get
            {
                return this.errorCodeField;
            }
            set
            {
                this.errorCodeField = value;
            }
        }

        public string ErrorMessage
        {
            get
            {
                return this.errorMessageField;
            }
            set
            {
                this.errorMessageField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Message")]
    public class InfoType
    {

        private string infoCodeField;

        private string infoMessageField;

        public string InfoCode
        {
            get
            {
                return this.infoCodeField;
            }
            set
            {
                this.infoCodeField = value;
            }
        }

        public string InfoMessage
        {
            get
            {
                return this.infoMessageField;
            }
            set
            {
                this.infoMessageField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Employer")]
    public class EmployerType
    {

        private string nESTEmployerReferenceNumberField;

        public string NESTEmployerReferenceNumber
        {
            get
            {
                return this.nESTEmployerReferenceNumberField;
            }
            set
            {
                this.nESTEmployerReferenceNumberField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public class RetrieveSchedulesDetailsType
    {

        private System.DateTime earningsPeriodEndDateField;

        private System.DateTime dueDateField;

        private System.DateTime earningsPeriodStartDateField;

        private ScheduleStatusType scheduleStatusField;

        private string scheduleRefNumberField;

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime EarningsPeriodEndDate
        {
            get
            {
                return this.earningsPeriodEndDateField;
            }
            set
            {
                this.earningsPeriodEndDateField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime DueDate
        {
            get
            {
                return this.dueDateField;
            }
            set
            {
                this.dueDateField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "date")]
        public System.DateTime EarningsPeriodStartDate
        {
            get
            {
                return this.earningsPeriodStartDateField;
            }
            set
            {
                this.earningsPeriodStartDateField = value;
            }
        }

        public ScheduleStatusType ScheduleStatus
        {
            get
            {
                return this.scheduleStatusField;
            }
            set
            {
                this.scheduleStatusField = value;
            }
        }

        public string ScheduleRefNumber
        {
            get
            {
                return this.scheduleRefNumberField;
            }
            set
            {
                this.scheduleRefNumberField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/Group")]
    public class FrequencyValue
    {

        private FrequencyType paymentFrequencyField;

        public FrequencyType PaymentFrequency
        {
            get
            {
                return this.paymentFrequencyField;
            }
            set
            {
                this.paymentFrequencyField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/PaymentSource")]
    public class PaymentType
    {

        private string paymentSourceNameField;

        public string PaymentSourceName
        {
            get
            {
                return this.paymentSourceNameField;
            }
            set
            {
                this.paymentSourceNameField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://www.ws.nestpensions.org.uk/ns/RetrieveSchedulesResponse")]
    public class ScheduleDetailsType
    {

        private string recordSequenceNumberField;

        private PaymentType paymentSourceField;

        private FrequencyValue frequencyField;

        private RetrieveSchedulesDetailsType scheduleField;

        private decimal expectedAmountOnScheduleField;

        private string countOfMembersInNotYetValidatedStatusField;

        private string countOfMembersInInvalidStatusField;

        [System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
        public string RecordSequenceNumber
        {
            get
            {
                return this.recordSequenceNumberField;
            }
            set
            {
                this.recordSequenceNumberField = value;
            }
        }

        public PaymentType PaymentSource
        {
            get
            {
                return this.paymentSourceField;
            }
            set
            {
                this.paymentSourceField = value;
            }
        }

        public FrequencyValue Frequency
        {
            get
            {
                return this.frequencyField;
            }
            set
            {
                this.frequencyField = value;
            }
        }

        public RetrieveSchedulesDetailsType Schedule
        {
            get
            {
                return this.scheduleField;
            }
            set
            {
                this.scheduleField = value;
            }
        }

        public decimal ExpectedAmountOnSchedule
        {
            get
            {
                return this.expectedAmountOnScheduleField;
            }
            set
            {
                this.expectedAmountOnScheduleField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
        public string CountOfMembersInNotYetValidatedStatus
        {
            get
            {
                return this.countOfMembersInNotYetValidatedStatusField;
            }
            set
            {
                this.countOfMembersInNotYetValidatedStatusField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "integer")]
        public string CountOfMembersInInvalidStatus
        {
            get
            {
                return this.countOfMembersInInvalidStatusField;
            }
            set
            {
                this.countOfMembersInInvalidStatusField = value;
            }
        }
    }
}
