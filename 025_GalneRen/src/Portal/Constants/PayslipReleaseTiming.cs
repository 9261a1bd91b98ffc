/*
 * When a payslip is released: never, on upload, or on the payslip date.
 */
namespace GalneRen.Portal.Constants
{
     public class PayslipReleaseTiming
     {
          public const string strNone = "Never";
          public const string strOnUpload = "On Upload";
          public const string strOnPayslipDate = "On Payslip Date";
     }
}
