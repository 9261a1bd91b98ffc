using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTRetrieveRefundsResponse {
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveRefundsResponse")]
    public enum AnnualLimitBreachRefundReasonType {
        
        /// <remarks/>
        AC,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveRefundsResponse")]
    public enum ContributionCorrectionRefundReasonType {
        
        /// <remarks/>
        CC,
    }
    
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
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveRefundsResponse")]
    public enum InTransitOrIneligibleRefundsReasonType {
        
        /// <remarks/>
        IROO,
        
        /// <remarks/>
        IRDE,
        
        /// <remarks/>
        IE,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveRefundsResponse")]
    public enum OptoutAndEnrolmentCancellationRefundReasonType {
        
        /// <remarks/>
        OO,
        
        /// <remarks/>
        DE,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveRefundsResponse")]
    public enum ProcessTypesType {
        
        /// <remarks/>
        OO,
        
        /// <remarks/>
        DE,
        
        /// <remarks/>
        IROO,
        
        /// <remarks/>
        IRDE,
        
        /// <remarks/>
        IE,
        
        /// <remarks/>
        CC,
        
        /// <remarks/>
        AC,
        
        /// <remarks/>
        OP,
        
        /// <remarks/>
        UP,
    }
}
