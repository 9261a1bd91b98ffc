using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTRetrieveOptOutsResponse {
    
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
}
