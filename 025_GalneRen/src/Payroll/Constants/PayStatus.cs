/*
 * Pay period status labels, ranging from strNone through opened, paid, closed and superseded
 * states to several saved-then-changed states.
 */
namespace GalneRen.Payroll.Constants
{
    public  class PayStatus
    {
        public const string strNone = "None";
        public const string strOpened = "Opened"; 
        /// <summary>
        /// OpenandPaid is one word with no spaces, unlike the other multiword values such as Opened
        /// and Back Processed.
        /// </summary>
        public const string strOpenandPaid = "OpenandPaid"; 
        public const string strClosed = "Closed"; 
        public const string strSuperseded = "Superseded"; 
        public const string strSavedAndEmpChanged = "Saved And Employee Changed"; 
        public const string strSavedAndEmpPayFreqChanged = "Saved And Employee Pay Frequency Changed"; 
        public const string strSavedAndPayParamChanged = "Saved And Pay Parameter Changed"; 
        public const string strOpenedandBackProcessed = "Opened and Back Processed"; 
        public const string strPayPeriodNextNotAdvancePeriod = "Pay Period Next Not Advanced Period"; 
    }
}
