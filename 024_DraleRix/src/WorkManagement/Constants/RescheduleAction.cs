/*
 * Names four ways to handle an activity due date: three keep the defined date and then leave it,
 * bring it forward or move it back off a non-working day, and one moves the activity with the
 * payslip date.
 */
namespace DraleRix.WorkManagement.Constants
{
    public class RescheduleAction
    {
        #region Constants
            public const string strNONE = "As Defined. Leave Activity Due Date on Non-Working Day";
            public const string strBRING_FORWARD = "As Defined. Bring Activity Forward to First Working Day Before Due Date";
            public const string strMOVE_BACK = "As Defined. Move Activity Back to First Working Day After Due Date";
            public const string strRELATIVE_TO_PAYSLIP_DATE = "Linked to Payslip Date. Move Relative to Payslip Date";
        #endregion Constants
    }
}
