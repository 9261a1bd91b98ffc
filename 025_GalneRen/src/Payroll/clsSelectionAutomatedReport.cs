using GalneRen.Payroll.Enums;
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Contains criteria to run the reports stored in the Reports Object. 
    /// This is for auto generation of reports
    /// </summary>
    public class clsSelectionAutomatedReport : clsSelectionGlobalReport
    {
        /// <summary>
        /// The final and checking flags are separate and nothing here stops both being true or both
        /// false; the report runner decides what each combination means.
        /// </summary>
        private bool _blnFinalReport;
        private bool _blnCheckingReport;

        /// <summary>
        /// Gets and sets if the report to be run is a Final report
        /// </summary>
        public bool blnFinalReport { get { return _blnFinalReport; } set { _blnFinalReport = value; } }

        /// <summary>
        /// Gets and sets if the report to be run is a Checking report
        /// </summary>
        public bool blnCheckingReport { get { return _blnCheckingReport; } set { _blnCheckingReport = value; } }

    }

}
