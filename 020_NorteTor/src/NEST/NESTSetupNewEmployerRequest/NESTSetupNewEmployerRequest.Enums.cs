using System;
using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTSetupNewEmployerRequest {
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/ContributionRates")]
    public enum ContributionLevelType {
        
        /// <remarks/>
        BA,
        
        /// <remarks/>
        EN,
        
        /// <remarks/>
        CU,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public enum DueDateBasisType {
        
        /// <remarks/>
        R,
        
        /// <remarks/>
        S,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/ContributionRates")]
    public enum EarningBasisType {
        
        /// <remarks/>
        QE,
        
        /// <remarks/>
        T1,
        
        /// <remarks/>
        T2,
        
        /// <remarks/>
        T3,
        
        /// <remarks/>
        CU,
    }
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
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
    
    /// <remarks/>
    [GeneratedCode("xsd", "2.0.50727.3038")]
    [Serializable()]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/Group")]
    public enum SpecificDayEPEDOrAfterType {
        
        /// <remarks/>
        O,
        
        /// <remarks/>
        A,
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
