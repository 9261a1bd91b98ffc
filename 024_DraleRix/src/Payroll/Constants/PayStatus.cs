namespace DraleRix.Payroll.Constants
{
    /// <summary>
    /// Pay run states. Some values apply to employee pay records and others to pay origin, as the
    /// trailing notes say.
    /// </summary>
    public class PayStatus
    {
        #region Constants
            public const string strNone = "None";                // correspond to employee payping status
            public const string strOpened = "Opened";
            /// <summary>
            /// Has no spaces, unlike the multi-word values below, so match it exactly as written.
            /// </summary>
            public const string strOpenandPaid = "OpenandPaid";
            public const string strClosed = "Closed";
            public const string strSuperseded = "Superseded";    // correspond to pay origin status and employee payroll status
            public const string strSavedAndEmpChanged = "Saved And Employee Changed";    // correspond to employee payping status
            public const string strSavedAndEmpPayFreqChanged = "Saved And Employee Pay Frequency Changed";
            public const string strSavedAndPayParamChanged = "Saved And Pay Parameter Changed";

            public const string strOpenedandBackProcessed = "Opened and Back Processed";        // final edits for tax month 1, before next month is opened
            public const string strPayPeriodNextNotAdvancePeriod = "Pay Period Next Not Advanced Period";
        #endregion Constants
    }
}
