namespace NorteTor.PensionSync {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public enum GenderType {
        
        /// <remarks/>
        M,
        
        /// <remarks/>
        F,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public enum EmployeeContributionTaxReliefType {
        
        /// <remarks/>
        RAS,
        
        /// <remarks/>
        NPA,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.papdis.org/schema/PAPDISDocument/v1")]
    public enum FrequencyCodeType {
        
        /// <remarks/>
        W1,
        
        /// <remarks/>
        W2,
        
        /// <remarks/>
        W4,
        
        /// <remarks/>
        M1,
        
        /// <remarks/>
        M3,
        
        /// <remarks/>
        M6,
        
        /// <remarks/>
        MA,
    }
}
