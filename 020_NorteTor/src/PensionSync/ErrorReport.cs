namespace NorteTor.PensionSync {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public enum ErrorTypeKind {
        
        /// <remarks/>
        NotANumber,
        
        /// <remarks/>
        NotAnInteger,
        
        /// <remarks/>
        PatternNotMatched,
        
        /// <remarks/>
        NotADate,
        
        /// <remarks/>
        IllegalValue,
        
        /// <remarks/>
        MissingColumn,
        
        /// <remarks/>
        MissingValue,
        
        /// <remarks/>
        DuplicateValue,
        
        /// <remarks/>
        NotAPositiveNumber,
        
        /// <remarks/>
        TooShort,
        
        /// <remarks/>
        TooLong,
        
        /// <remarks/>
        TooManyDecimalPlaces,
        
        /// <remarks/>
        NotABoolean,
        
        /// <remarks/>
        OutOfRange,
        
        /// <remarks/>
        InvalidCombination,
        
        /// <remarks/>
        IncompatibleValue,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public enum DeliveryErrorCodeType {
        
        /// <remarks/>
        Generic,
        
        /// <remarks/>
        MemberHasOptedOut,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public enum TransmissionErrorType {
        
        /// <remarks/>
        FailedToSend,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.systemsyncsolutions.com/schemas/ErrorReport")]
    public enum ProcessingErrorType {
        
        /// <remarks/>
        InternalServerError,
        
        /// <remarks/>
        DestinationMismatch,
        
        /// <remarks/>
        IntermediaryAuthorisationFailure,
        
        /// <remarks/>
        DocumentMismatch,
    }
}
