namespace NorteTor.PensionSync {
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    [System.Xml.Serialization.XmlRootAttribute("ErrorReport", Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport", IsNullable=false)]
    public partial class ErrorReportType {
        
        private string jobIdField;
        
        private ValidationErrorType[] validationErrorsField;
        
        private DeliveryErrorType[] deliveryErrorsField;
        
        private TransmissionErrorDetailType[] transmissionErrorsField;
        
        private ProcessingErrorDetailType[] processingErrorsField;
        
        /// <remarks/>
        public string JobId {
            get {
                return this.jobIdField;
            }
            set {
                this.jobIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("ValidationError", Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport", IsNullable=false)]
        public ValidationErrorType[] ValidationErrors {
            get {
                return this.validationErrorsField;
            }
            set {
                this.validationErrorsField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("DeliveryError", Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport", IsNullable=false)]
        public DeliveryErrorType[] DeliveryErrors {
            get {
                return this.deliveryErrorsField;
            }
            set {
                this.deliveryErrorsField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("TransmissionError", Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport", IsNullable=false)]
        public TransmissionErrorDetailType[] TransmissionErrors {
            get {
                return this.transmissionErrorsField;
            }
            set {
                this.transmissionErrorsField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("ProcessingError", Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport", IsNullable=false)]
        public ProcessingErrorDetailType[] ProcessingErrors {
            get {
                return this.processingErrorsField;
            }
            set {
                this.processingErrorsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public partial class ValidationErrorType {
        
        private string employeeIdField;
        
        private string columnField;
        
        private ErrorTypeKind kindField;
        
        private string messageField;
        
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
        public string Column {
            get {
                return this.columnField;
            }
            set {
                this.columnField = value;
            }
        }
        
        /// <remarks/>
        public ErrorTypeKind Kind {
            get {
                return this.kindField;
            }
            set {
                this.kindField = value;
            }
        }
        
        /// <remarks/>
        public string Message {
            get {
                return this.messageField;
            }
            set {
                this.messageField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public partial class DeliveryErrorType {
        
        private string employeeIdField;
        
        private DeliveryErrorCodeType codeField;
        
        private string messageField;
        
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
        public DeliveryErrorCodeType Code {
            get {
                return this.codeField;
            }
            set {
                this.codeField = value;
            }
        }
        
        /// <remarks/>
        public string Message {
            get {
                return this.messageField;
            }
            set {
                this.messageField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public partial class TransmissionErrorDetailType {
        
        private TransmissionErrorType typeField;
        
        private string messageField;
        
        /// <remarks/>
        public TransmissionErrorType Type {
            get {
                return this.typeField;
            }
            set {
                this.typeField = value;
            }
        }
        
        /// <remarks/>
        public string Message {
            get {
                return this.messageField;
            }
            set {
                this.messageField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public partial class ProcessingErrorDetailType {
        
        private ProcessingErrorType typeField;
        
        private string messageField;
        
        /// <remarks/>
        public ProcessingErrorType Type {
            get {
                return this.typeField;
            }
            set {
                this.typeField = value;
            }
        }
        
        /// <remarks/>
        public string Message {
            get {
                return this.messageField;
            }
            set {
                this.messageField = value;
            }
        }
    }
}
