using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTApproveForPaymentsRequest {
    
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
