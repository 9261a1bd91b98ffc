using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NestUpdateContributionsRequest {
    /// <remarks/>
    [Serializable()]
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/CommonTypes")]
    public enum ContributionReasonType {
        
        /// <remarks/>
        [XmlEnum("1")]
        Item1,
        
        /// <remarks/>
        [XmlEnum("2")]
        Item2,
        
        /// <remarks/>
        [XmlEnum("3")]
        Item3,
        
        /// <remarks/>
        [XmlEnum("4")]
        Item4,
        
        /// <remarks/>
        [XmlEnum("5")]
        Item5,
        
        /// <remarks/>
        [XmlEnum("6")]
        Item6,
        
        /// <remarks/>
        [XmlEnum("7")]
        Item7,
        
        /// <remarks/>
        [XmlEnum("8")]
        Item8,
        
        /// <remarks/>
        [XmlEnum("9")]
        Item9,
        
        /// <remarks/>
        [XmlEnum("10")]
        Item10,
        
        /// <remarks/>
        [XmlEnum("11")]
        Item11,
        
        /// <remarks/>
        [XmlEnum("12")]
        Item12,
    }
    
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
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/CommonTypes")]
    public enum YorNType {
        
        /// <remarks/>
        Y,
        
        /// <remarks/>
        N,
    }
}
