using System.Diagnostics;
using System.Xml.Serialization;
using System;
using System.ComponentModel;

namespace NorteTor.NEST.NESTRetrieveOptOutsResponse
{
    using ErrorInfoType = NorteTor.NEST.NESTRetrieveSchedulesResponse.ErrorInfoType;

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveOptOutsResponse")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveOptOutsResponse", IsNullable=false)]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class RetrieveOptOutsResponse {
        
        private HeaderInputDetailsType headerField;
        
        private OptOutMemberType[] memberDetailsField;
        
        private TotalOptOutDetailsType totalOptOutDetailsField;
        
        private ErrorInfoType[] messagesField;
        
        public HeaderInputDetailsType Header {
            get {
                return this.headerField;
            }
            set {
                this.headerField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("MemberDetails")]
        public OptOutMemberType[] MemberDetails {
            get {
                return this.memberDetailsField;
            }
            set {
                this.memberDetailsField = value;
            }
        }
        
        public TotalOptOutDetailsType TotalOptOutDetails {
            get {
                return this.totalOptOutDetailsField;
            }
            set {
                this.totalOptOutDetailsField = value;
            }
        }
        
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
    
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Response")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(HeaderInputDetailsType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class ResponseHeaderType {
        
        private string acknowledgementIDField;
        
        private  EmployerType employerField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string AcknowledgementID {
            get {
                return this.acknowledgementIDField;
            }
            set {
                this.acknowledgementIDField = value;
            }
        }
        
        public  EmployerType Employer {
            get {
                return this.employerField;
            }
            set {
                this.employerField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Response")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class HeaderInputDetailsType : ResponseHeaderType {
        
        private System.DateTime fromDateField;
        
        private bool fromDateFieldSpecified;
        
        private System.DateTime toDateField;
        
        private bool toDateFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime FromDate {
            get {
                return this.fromDateField;
            }
            set {
                this.fromDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool FromDateSpecified {
            get {
                return this.fromDateFieldSpecified;
            }
            set {
                this.fromDateFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime ToDate {
            get {
                return this.toDateField;
            }
            set {
                this.toDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ToDateSpecified {
            get {
                return this.toDateFieldSpecified;
            }
            set {
                this.toDateFieldSpecified = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Employer")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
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
    
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Message")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class InfoType {
        
        private string infoCodeField;
        
        private string infoMessageField;
        
        public string InfoCode {
            get {
                return this.infoCodeField;
            }
            set {
                this.infoCodeField = value;
            }
        }
        
        public string InfoMessage {
            get {
                return this.infoMessageField;
            }
            set {
                this.infoMessageField = value;
            }
        }
    }
    
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.ws.nestpensions.org.uk/ns/Message")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class ErrorType {
        
        private string errorCodeField;
        
        private string errorMessageField;
        
        public string ErrorCode {
            get {
                return this.errorCodeField;
            }
            set {
                this.errorCodeField = value;
            }
        }
        
        public string ErrorMessage {
            get {
                return this.errorMessageField;
            }
            set {
                this.errorMessageField = value;
            }
        }
    }
}
