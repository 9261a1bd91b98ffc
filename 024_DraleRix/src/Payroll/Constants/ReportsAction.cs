/*
 * Names six report actions as text: email, send to portal, export, print, print preview, and a
 * none entry with no text.
 */
namespace DraleRix.Payroll.Constants
{
    public class ReportsAction
    {
        #region Constants
            public const string strNone = "";
            public const string strEmail = "Email Report";
            public const string strPortal = "Send to Portal";
            public const string strExport = "Export";
            public const string strPrint = "Print Report";
            public const string strPrintPreview = "Print Preview";
        #endregion Constants
    }
}
