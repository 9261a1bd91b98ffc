/*
 * Looks up the stored details of a report by its ID, copies them into a ReportData object, and
 * opens a monthly pay period form with both the selection and that data. The form's two members
 * are set before Show is called. If no report row is found, a message box is shown and nothing
 * opens. The overload that takes a global report selection does nothing.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen;
using GalneRen.Payroll;
using GalneRen.Reports;
using Enums = GalneRen.Reports.Enums;
namespace SolviDex
{
    public class clsMain
    {
        #region CONSTANTS
        public const string gstr_PROJECT_NAME = "SolviDex";
        #endregion

        # region CLASSES

        
        /// <summary>
        /// Carries report metadata between callers. RunReportHMRCRemittance fills only the name,
        /// file name, query name, description and ID. The page size fields and dtReport are left
        /// unset there.
        /// </summary>
        public class ReportData
        {
            #region Properties and Variables
            public string strReportName { get; set; }
            public string strReportFileName { get; set; }
            public string strQueryName { get; set; }
            public string strReportDescription { get; set; }
            public DataTable dtReport { get; set; }
            public string strPageWidth { get; set; }
            public string strPageHeight { get; set; }
            public string strPageTop { get; set; }
            public string strPageLeft { get; set; }
            public Enums.ReportID intReportID { get; set; }
            #endregion
        }

        #endregion

        #region Public Methods
        /// <summary>
        /// Returns true whether or not the report row was found. Only exceptions, which are
        /// rethrown, end it early.
        /// </summary>
        public bool RunReportHMRCRemittance(clsSelectionIRRemittance vobjSelection)
        {
            bool blnResult = true;
            clsDALReport objDalReport = new clsDALReport();
            dstReport.tblReportDataTable dttReports = new dstReport.tblReportDataTable();

            try
            {
                Forms.frmMonthlyPayPeriod objFrmMonthlyPayPeriod =new Forms.frmMonthlyPayPeriod();
                ReportData objReportData = new ReportData();

                // get report details from tblReport 
                if (objDalReport.SelectReportWherelngReportNumberEquals(vobjSelection.intReportID, ref dttReports))
                {
                    // Only the first row is read, so a successful lookup is taken to mean at least
                    // one row exists.
                    dstReport.tblReportRow datRow = (dstReport.tblReportRow)dttReports.Rows[0];

                    objReportData.strQueryName = datRow.strQueryName;
                    objReportData.strReportName = datRow.strReportName;
                    objReportData.intReportID = vobjSelection.intReportID;
                    objReportData.strReportFileName = datRow.strReportFileName;
                    objReportData.strReportDescription = datRow.strReportDescription;

                    // Both members are assigned before Show, so they are in place when the form
                    // opens.
                    objFrmMonthlyPayPeriod.mobjSelection = vobjSelection;
                    objFrmMonthlyPayPeriod.mobjReportData = objReportData;
                    objFrmMonthlyPayPeriod.Show();
                }
                else
                {
                    MessageBox.Show("Record not found in report table for HMRC Remittance report.");
                }
            }
            catch (Exception errException) { throw errException; }
            return blnResult;
        }

        /// <summary>
        /// Always returns false and shows nothing.
        /// </summary>
        public bool RunReportHMRCRemittance(clsSelectionGlobalReport vobjSelection)
        {
            bool blnResult = false;
            return blnResult;
        }

        #endregion


    }
}
