/*
 * Holds type names as text; the last two equal the full names that typeof(string) and
 * typeof(DateTime) report.
 */
namespace DraleRix.Generic.Constants
{
    public class SystemDataTypes
    {
        #region Constants
            public const string strDataColumn = "DataColumn";
            public const string strString = "System.String";
            public const string strDateTime = "System.DateTime";
        #endregion Constants
    }
}
