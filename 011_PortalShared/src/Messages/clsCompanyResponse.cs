using System.Web;

namespace PortalShared.Messages
{
    /// <summary>
    /// Response to a company request, with the result and the company rows.
    /// </summary>
    public class clsCompanyResponse
    {
        private clsResult _objResult;
        private CyteFenDAL.Datasets.Standard.dstPortalCompany.tblPortalCompanyDataTable _dtPortalCompany;

        /// <summary>
        /// Represents the result of the company request such as success or failure etc.
        /// </summary>
        public clsResult objResult
        {
            get { return _objResult; }
            set { _objResult = value; }
        }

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
