/*
 * Payslip type codes stored as they stand: None, QP01 or OPHZ1.
 */
namespace GalneRen.Portal.Constants
{
     public class PayslipType
     {
          public const string strNone = "None";
          public const string strQP01 = "QP01";
          public const string strOPHZ1 = "OPHZ1";
     }
}
