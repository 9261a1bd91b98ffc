/*
 * Wraps a single clsResult under the JSON name Pay; with OptIn serialization, that field is the
 * only member written or read.
 */
using Newtonsoft.Json;
using BRASAVEL.Classes.WebAPI.Responses;
using BRASAVEL.Classes.WebAPI.Standard;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    [JsonObject(MemberSerialization.OptIn)]
    public class PayCompleteResult
    {
        #region Properties
        [JsonProperty]
        public clsResult Pay;
        #endregion

        #region Constructors
        #endregion

        #region Methods
        #endregion
    }
}
