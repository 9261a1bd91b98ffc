/*
 * Request message wrapping a portal temp updates data table, exposed under the property name
 * dtPortalCompany, with no other fields or checks.
 */
using System.Web;

namespace PortalShared.Messages
{
    public class clsFieldUpdateRequest
    {
        private CyteFenDAL.Datasets.Standard.dstPortalTempUpdates.tblPortalTempUpdatesDataTable _dtPortalCompany;

        /// <summary>
        /// A portal temp updates data table.
        /// </summary>
        public CyteFenDAL.Datasets.Standard.dstPortalTempUpdates.tblPortalTempUpdatesDataTable dtPortalCompany
        {
            get { return _dtPortalCompany; }
            set { _dtPortalCompany = value; }
        }

    }
}
