using System.Web;

namespace PortalShared.Messages
{
    /// <summary>
    /// Response to a report request, with the result and the report rows.
    /// </summary>
    public class clsReportResponse
    {
        private clsResult _objResult;
        private CyteFenDAL.Datasets.Standard.dstPortalReport.tblPortalReportDataTable _dtPortalReport;

        /// <summary>
        /// Represents the result of the report request such as success or failure etc.
        /// </summary>
        public clsResult objResult
        {
            get { return _objResult; }
            set { _objResult = value; }
        }

        /// <summary>
        /// A portal report data table.
        /// </summary>
        public CyteFenDAL.Datasets.Standard.dstPortalReport.tblPortalReportDataTable dtPortalReport
        {
            get { return _dtPortalReport; }
            set { _dtPortalReport = value; }
        }

    }
}
