using System.Collections.Generic;



namespace PortalShared.Messages
{
    /// <summary>
    /// Holds several results when one request affects many entities.
    /// </summary>
    public class clsResultResponse
    {
        private List<clsResult> _lsResult;

        /// <summary>
        /// Represents a collection of result objects.
        /// </summary>
        public List<clsResult> lsResult
        {
            get { return _lsResult; }
            set { _lsResult = value; }
        }
    }
}
