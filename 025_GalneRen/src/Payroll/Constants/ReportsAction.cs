/*
 * Report action labels. Each value other than strNone is display text, such as Send to Portal for
 * strPortal and Export for strExport.
 */
namespace GalneRen.Payroll.Constants
{
    public class ReportsAction
    {
        public const string strNone = "";
        public const string strEmail = "Email Report";
        public const string strPortal = "Send to Portal";
        public const string strExport = "Export"; 
        public const string strPrint = "Print Report";
        public const string strPrintPreview = "Print Preview";
    }
}
