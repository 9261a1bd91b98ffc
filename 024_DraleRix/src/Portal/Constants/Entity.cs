/*
 * Names thirteen entity kinds as display text, in alphabetical order ignoring case. Some match
 * values elsewhere exactly; for example, BusinessType.strCompany and Role.strEMPLOYEE equal the
 * entries here.
 */
namespace DraleRix.Portal.Constants
{
    public class Entity
    {
        #region Constants
            public const string strAdditionDeduction = "Addition Deduction";
            public const string strAEGroup = "AE Group";
            public const string strBeneficiary = "Beneficiary";
            public const string strCompany = "Company";
            public const string strDepartment = "Department";
            public const string strDivision = "Division";
            public const string strEmployee = "Employee";
            public const string strEmployeePension = "Employee Pension";
            /// <summary>
            /// The member name is plural, but its text is EOY Total.
            /// </summary>
            public const string strEOYTotals = "EOY Total";
            public const string strLocation = "Location";
            public const string strPaymentSource = "Payment Source";
            public const string strPension = "Pension";
            public const string strUser = "User";
        #endregion Constants
    }
}
