using System;

namespace DraleRix.Pensions.Constants
{
    public class PensionProviderAPISubmissionDataGridColumnHeaders
    {
        public const string strCOMPANY_NAME = "Company Name";
        public const string strSTATUS = "Status";
        public const string strSUBMISSION_ID = "Submission Id";       
        public const string strDESTINATION = "Destination";
        public const string strFILE_TYPE = "File Type";      
        /// <summary>
        /// Field name says tax period while the header shows Period Number.
        /// </summary>
        public const string strTAX_PERIOD = "Period Number";
        public const string strPAY_FREQUENCY = "Pay Frequency";
        public const string strDATE_CREATED = "Date Submitted";
        public const string strVIEW_FILE = "View File";
    }
}
