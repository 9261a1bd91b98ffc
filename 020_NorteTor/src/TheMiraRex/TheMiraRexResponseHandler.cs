/*
 * Holds the shapes Json.NET fills from a JSON reply carrying a staging date, a success flag, an
 * error message and a list of href/rel links. The JsonProperty names map the camel-case JSON keys
 * onto the prefixed properties.
 */
using Newtonsoft.Json;
using System;
using System.Collections.Generic;

namespace NorteTor.TheMiraRex
{
    public class clsMiraRexResponse
    {
    }

    public class clsStagingDateResponse
    {
        private string strErrorMessageValue;
        private List<clsLink> strDataValue;
        private DateTime dtmStagingDateValue;
        private bool blnSuccessValue;

        [JsonProperty("errorMessage")]
        public string strErrorMessage
        {
            get
            {
                return this.strErrorMessageValue;
            }
            set
            {
                this.strErrorMessageValue = value;
            }
        }

        /// <summary>
        /// This holds the links array, each item becoming a clsLink; an absent key leaves it null
        /// rather than empty.
        /// </summary>
        [JsonProperty("links")]
        public List<clsLink> strData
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

        /// <summary>
        /// The property is a non-nullable DateTime, so an absent key leaves DateTime.MinValue and a
        /// JSON null makes deserialization throw.
        /// </summary>
        [JsonProperty("stagingDate")]
        public DateTime dtmStagingDate
        {
            get
            {
                return this.dtmStagingDateValue;
            }
            set
            {
                this.dtmStagingDateValue = value;
            }
        }

        /// <summary>
        /// An absent key reads as false.
        /// </summary>
        [JsonProperty("success")]
        public bool blnSuccess
        {
            get
            {
                return this.blnSuccessValue;
            }
            set
            {
                this.blnSuccessValue = value;
            }
        }
    }

    public class clsLink
    {
        private string strHrefValue;
        private string strRelValue;

        [JsonProperty("href")]
        public string strHref
        {
            get
            {
                return this.strHrefValue;
            }
            set
            {
                this.strHrefValue = value;
            }
        }

        [JsonProperty("rel")]
        public string strRel
        {
            get
            {
                return this.strRelValue;
            }
            set
            {
                this.strRelValue = value;
            }
        }
    }

}
