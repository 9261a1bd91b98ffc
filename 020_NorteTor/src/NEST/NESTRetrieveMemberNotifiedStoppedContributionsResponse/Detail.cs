using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace NorteTor.NEST.NESTRetrieveMemberNotifiedStoppedContributionsResponse {
    /// <remarks/>
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(Namespace="http://www.ws.nestpensions.org.uk/ns/RetrieveMemberNotifiedStoppedContributionsResponse")]
    [GeneratedCode("xsd", "2.0.50727.3038")]
    public class Detail {
        
        private RetrieveMemberNotifiedStoppedContributionsType memberField;
        
        private System.DateTime dateRequestProcessedField;
        
        private System.DateTime ceaseContributionEffectiveDateField;

        /// <remarks/>
        public RetrieveMemberNotifiedStoppedContributionsType Member {
            get {
                return this.memberField;
            }
            set {
                this.memberField = value;
            }
        }
        
        /// <remarks/>
        [XmlElement(DataType="date")]
        public System.DateTime DateRequestProcessed {
            get {
                return this.dateRequestProcessedField;
            }
            set {
                this.dateRequestProcessedField = value;
            }
        }
        
        /// <remarks/>
        [XmlElement(DataType="date")]
        public System.DateTime CeaseContributionEffectiveDate {
            get {
                return this.ceaseContributionEffectiveDateField;
            }
            set {
                this.ceaseContributionEffectiveDateField = value;
            }
        }
    }
}
