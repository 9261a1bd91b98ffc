/*
 * Descriptions of an employee's portal access: none, payslips with P45s and P60s, or self-service
 * as well.
 */
namespace GalneRen.Portal.Constants
{
     public class EmployeePortalAccess
     {
          public const string strNone = "No Access";
          public const string strPayslips = "Payslips, P45s and P60s";
          public const string strSelfService = "Self-service, payslips, P45s and P60s";
     }
}
