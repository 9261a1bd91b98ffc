/*
 * Defines plain classes that XmlSerializer fills from XML replies: a job status record, two error
 * shapes, an intermediary record with its scopes, and two authorisation URL replies. None of them
 * has behaviour. The element names in the attributes must match the incoming XML exactly,
 * including case. No root declares a namespace, so each document is expected in the empty
 * namespace.
 */
using System;
using System.Xml.Serialization;

namespace NorteTor.PensionSync
{
    #region JOB_RESPONSE
    public class clsPensionSyncResponse
    {
    }

    [XmlRoot("ErrorResponse")]
    public class clsErrorResponse
    {
        [XmlElement("Code")]
        public string strCode;

        [XmlElement("Message")]
        public string strMessage;

        /// <summary>
        /// IsNullable lets an element marked xsi:nil read back as null; an absent element also
        /// leaves the field null.
        /// </summary>
        [XmlElement("MoreInfo", IsNullable = true)]
        public string strMoreInfo;
    }

    /// <summary>
    /// Same members as clsErrorResponse; only the expected root name differs, so the caller must
    /// pick the class whose root matches the document.
    /// </summary>
    [System.Xml.Serialization.XmlRootAttribute("Error")]
    public class clsError
    {
        [XmlElement("Code")]
        public string strCode;

        [XmlElement("Message")]
        public string strMessage;

        [XmlElement("MoreInfo", IsNullable = true)]
        public string strMoreInfo;
    }
     
    [XmlRoot("Job")]
    public class clsPensionSyncMemberAndContributionResponse
    {
        private string strJobIdValue;
        private string strStatusValue;
        private int intPercentageCompletionValue;
        private string strDataValue;
        private string strStageValue;

        [XmlElement("JobId")]
        public string strJobId
        {
            get
            {
                return this.strJobIdValue;
            }
            set
            {
                this.strJobIdValue = value;
            }
        }

        [XmlElement("Status")]
        public string strStatus
        {
            get
            {
                return this.strStatusValue;

            }
            set
            {
                this.strStatusValue = value;
            }
        }

        /// <summary>
        /// An absent PercentCompletion element leaves 0, while text that is not a whole number
        /// makes deserialization throw.
        /// </summary>
        [XmlElement("PercentCompletion")]
        public int intPercentageCompletion
        {
            get
            {
                return this.intPercentageCompletionValue;
            }
            set
            {
                this.intPercentageCompletionValue = value;
            }
        }

        [XmlElement("Data", IsNullable = true)]
        public string strData
        {
            get
            {
                return this.strDataValue;
            }
            set
            {
                this.strDataValue = value;
            }
        }

        [XmlElement("Stage", IsNullable = true)]
        public string strStage
        {
            get
            {
                return this.strStageValue;
            }
            set
            {
                this.strStageValue = value;
            }
        }
    }
    #endregion

    #region INTERMEDIARY_SCOPES_RESPONSE

    [XmlRoot("IntermediaryResult")]
    public class clsIntermediaryResponse
    {
        [XmlElement("IntermediaryId", IsNullable = true)]
        public string strIntermediaryId;

        [XmlElement("Name")]
        public string strName;

        /// <summary>
        /// XmlElement on an array means each repeated Scopes element becomes one clsScope, with no
        /// wrapping element; for example, two Scopes siblings give a two-item array. The Scope root
        /// name applies only when a clsScope is deserialized on its own.
        /// </summary>
        [XmlElement("Scopes", IsNullable = true)]
        public clsScope[] arrScope;
    }

    [XmlRoot("Scope")]
    public class clsScope
    {
        /// <summary>
        /// These element names are lower camel case, so an EmployerId element would not bind.
        /// </summary>
        [XmlElement("employerId")]
        public string strEmployerId;

        [XmlElement("destinationId")]
        public string strDestinationId;
    }

    #endregion

    #region AUTHORISATION_REQUEST_RESPONSE

    [XmlRoot("ScopeAuthorization")]
    public class clsScopeResponse
    {
        [XmlElement("Url", IsNullable = true)]
        public string strUrl;

        [XmlElement("Expires", IsNullable = true)]
        public string strExpires;

        [XmlElement("Action", IsNullable = true)]
        public string strAction;
    }
    #endregion

    #region AUTHORISATION_VALIDATION_RESPONSE

    [XmlRoot("SmtAuthorizationUrl")]
    public class clsSmtAuthorisationResponse
    {
        [XmlElement("Url", IsNullable = true)]
        public string strURL;

        /// <summary>
        /// This is a string, so the expiry text is kept unparsed and any date conversion is left to
        /// the caller.
        /// </summary>
        [XmlElement("Expires", IsNullable = true)]
        public string dtmExpires;
    }

    #endregion
}
