/*
 * Holds gender choices as text; Both is a third value alongside Male and Female.
 */
namespace DraleRix.Payroll.Constants
{
    public class Gender
    {
        #region Constants
            public const string strMALE = "Male";
            public const string strFEMALE = "Female";
            public const string strBOTH = "Both";
        #endregion Constants
    }
}
