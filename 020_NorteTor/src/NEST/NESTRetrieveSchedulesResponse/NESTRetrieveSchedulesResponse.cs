using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTRetrieveSchedulesResponse {
    /// <remarks/>
    [Serializable()]
    [GeneratedCode("xsd", "2.0.50727.3038")]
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
    
    /// <remarks/>
    [Serializable()]
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Schedule")]
    public enum ScheduleStatusType {
        
        /// <remarks/>
        D,
        
        /// <remarks/>
        O,
    }
}
