/*
 * Lists six payroll states as text; On-hold is hyphenated here, while ActivityProgress spells On
 * Hold without a hyphen.
 */
namespace DraleRix.Payroll.Constants
{
    public class PayrollStatus
    {
        #region Constants
            public const string strACTIVE = "Active";
            public const string strLEFT = "Left";
            public const string strON_HOLD = "On-hold";
            public const string strTRADE_DISPUTE = "Trade Dispute";
            public const string strDECEASED = "Deceased";
            public const string strDUE_TO_LEAVE = "Due to Leave";
        #endregion Constants
    }
}
