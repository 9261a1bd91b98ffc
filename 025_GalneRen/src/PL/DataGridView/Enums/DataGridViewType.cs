/*
 * Declares one enum that names the kinds of data grid view, and holds no other code.
 */
namespace GalneRen.PL.DataGridView.Enums
{
    public enum DataGridViewType
    {
        /// <summary>
        /// No member has an explicit value, so each takes its position counting from 0.
        /// CompanyActivitySummary is 0 and TempNewRecord is 23. Inserting or reordering members
        /// changes the numbers of every member after that point.
        /// </summary>
        CompanyActivitySummary,
        EmployeeActivitySummary,
        UserWorkScheduleSummary,
        UsersWorkScheduleSummary,
        CompanyAutoEnrolmentStatus,
        EmployeeAutoEnrolmentSummary,
        EmployeeAutoEnrolmentActivity,
        EmployeeAutoEnrolmentContributions,
        CompanyAutoEnrolmentContributions,
        CompanyAutoEnrolmentActivity,
        CompanyAutoEnrolmentStatusPostStaging,
        CompanyContact,
        DeclarationOfCompliance,
        LUActivityTypes,
        AEHealthCheck,
        CompanyInvoiceStatus,
        PensionProviderAPISubmissions,
        TempUpdate,
        PayrollPayCheck,
        PayrollEmployee,
        LinkedUsers,
        RedeclarationOfCompliance,
        AEUpliftPensionsByPensionFund,
        TempNewRecord
    }
}
