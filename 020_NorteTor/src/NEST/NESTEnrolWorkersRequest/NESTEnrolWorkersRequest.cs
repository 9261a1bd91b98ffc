using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTEnrolWorkersRequest {
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Person")]
    public enum EnrolmentTypeType {
        
        /// <remarks/>
        AE,
        
        /// <remarks/>
        WWQE,
        
        /// <remarks/>
        OPTIN,
        
        /// <remarks/>
        VOLUNTARY,
        
        /// <remarks/>
        OTHERS,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Person")]
    public enum GenderType {
        
        /// <remarks/>
        M,
        
        /// <remarks/>
        F,
        
        /// <remarks/>
        U,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Person")]
    public enum TitleType {
        
        /// <remarks/>
        Mr,
        
        /// <remarks/>
        Mrs,
        
        /// <remarks/>
        Miss,
        
        /// <remarks/>
        Ms,
        
        /// <remarks/>
        Dr,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/CommonTypes")]
    public enum YorNType {
        
        /// <remarks/>
        Y,
        
        /// <remarks/>
        N,
    }
}
