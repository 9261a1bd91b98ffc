/*
 * Supplies header text for grid columns; these are const, so a changed header shows up in another
 * assembly only after that assembly is rebuilt.
 */
namespace DraleRix.Generic.Constants
{
    public class DataGridColumnHeaders
    {
        #region Constants
            public const string strCompany = "Company";
            public const string strClientNumber = "Client Number";
            public const string strSurname = "Surname";
            public const string strForenames = "Forenames";
            public const string strStaffNo = "Staff No.";
        #endregion Constants
    }
}
