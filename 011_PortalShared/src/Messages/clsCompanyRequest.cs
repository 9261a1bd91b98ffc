/*
 * Request message wrapping a portal company data table, so a set of company rows travels as one
 * object with no other fields or checks.
 */
using System.Web;

namespace PortalShared.Messages
{
    public class clsCompanyRequest
    {
        private CyteFenDAL.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable _dtPortalCompany;

        /// <summary>
        /// A company data table.
        /// </summary>
        public CyteFenDAL.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable dtPortalCompany
        {
            get { return _dtPortalCompany; }
            set { _dtPortalCompany = value; }
        }

    }
}
