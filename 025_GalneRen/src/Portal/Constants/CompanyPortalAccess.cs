/*
 * Sentence-style descriptions of a company's portal access level: none, reporting only, or editing
 * plus reporting.
 */
namespace GalneRen.Portal.Constants
{
     public class CompanyPortalAccess
     {
          public const string strNone = "No Access";
          public const string strPayslips = "They can access reporting";
          public const string strSelfService = "They can edit their company and employee records and access reporting";
     }
}
