using System;
using GalneRen.Generic;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Contains criteria to run the reports stored in the Reports Object. 
    /// </summary>
    public class clsSelectionEmailReport : GalneRen.Payroll.clsSelection
    {
        /// <summary>
        /// Extra criteria for a report sent by email; these fields are unset (null or 0) until the
        /// calling screen fills them.
        /// </summary>
        private string _strReportName;
        /// <summary>
        /// Start period for the report; 0 means not set.
        /// </summary>
        private int _intStartPeriod;
        /// <summary>
        /// User display name for the email, separate from any key held in the base class.
        /// </summary>
        private string _strUserDisplayName;

        /// <summary>
        /// Gets and sets the name of the report to be run.
        /// </summary>
        public string strReportName { get { return _strReportName; } set { _strReportName = value; } }

        /// <summary>
        /// Gets and sets the start period to run the report for.
        /// </summary>
        public int intStartPeriod { get { return _intStartPeriod; } set { _intStartPeriod = value; } }

        /// <summary>
        /// Gets and sets the user name.
        /// </summary>
        public string strUserDisplayName { get { return _strUserDisplayName; } set { _strUserDisplayName = value; } }

    }
   
}
