/*
 * Pairs a clsResult with a dstPortalTempUpdates.tblPortalTempUpdatesDataTable in plain get/set
 * properties; neither is initialized or validated, so either may be null.
 */
using CyteFenDAL.Datasets.Standard;

namespace PortalShared.Messages
{
    public class clsFieldUpdateResponse
    {
        private clsResult _objResult;
        public clsResult objResult
        {
            get { return this._objResult; }
            set { this._objResult = value; }
        }

        private dstPortalTempUpdates.tblPortalTempUpdatesDataTable _dtPortalTempUpdates;
        public dstPortalTempUpdates.tblPortalTempUpdatesDataTable dtPortalTempUpdates
        {
            get { return this._dtPortalTempUpdates; }
            set { this._dtPortalTempUpdates = value; }
        }
    }
}
