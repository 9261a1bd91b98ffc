/*
 * Email function labels, with strNotSet and strAllFunctions alongside the specific kinds. Values
 * are plural display text, such as Payslips for strPayslip.
 */
namespace GalneRen.Payroll.Constants
{
    public class EmailFunction
    {
        public const string strNotSet = "Not Set";
        public const string strAllFunctions = "All Functions"; 
        public const string strPayslip = "Payslips"; 
        public const string strP60 = "P60s"; 
        public const string strP45 = "P45s"; 
        public const string strGlobalAutomatedReports = "Automated Reports v2.0";
        public const string strAELetters = "AE Letters (AECC)";

    }
}
