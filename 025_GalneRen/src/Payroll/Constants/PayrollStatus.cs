/*
 * Six payroll status labels. On-hold is hyphenated, while Trade Dispute and Due to Leave use
 * spaces.
 */
namespace GalneRen.Payroll.Constants
{
    public class PayrollStatus
    {
        public const string strACTIVE = "Active";

        public const string strLEFT = "Left";

        public const string strON_HOLD = "On-hold";

        public const string strTRADE_DISPUTE = "Trade Dispute";

        public const string strDECEASED = "Deceased";

        public const string strDUE_TO_LEAVE = "Due to Leave";
    }
}
