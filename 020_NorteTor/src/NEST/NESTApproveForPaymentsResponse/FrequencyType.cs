using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTApproveForPaymentsResponse {
    /// <remarks/>
    [GeneratedCode("xsd", "4.0.30319.33440")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public enum FrequencyType {
        
        /// <remarks/>
        Weekly,
        
        /// <remarks/>
        [XmlEnum("Tax Weekly")]
        TaxWeekly,
        
        /// <remarks/>
        Fortnightly,
        
        /// <remarks/>
        [XmlEnum("Four Weekly")]
        FourWeekly,
        
        /// <remarks/>
        Monthly,
        
        /// <remarks/>
        [XmlEnum("Tax Monthly")]
        TaxMonthly,
    }
}
