/*
 * Names who receives automated reports; the All entry's text is Company & Employee, combining the
 * two single recipients.
 */
namespace DraleRix.Payroll.Constants
{
    public class GlobalAutomatedReportsRecipient
    {
        #region Constants
            public const string strNone = "";
            public const string strAll = "Company & Employee";
            public const string strCompany = "Company";
            public const string strEmployee = "Employee";
        #endregion Constants
    }
}
