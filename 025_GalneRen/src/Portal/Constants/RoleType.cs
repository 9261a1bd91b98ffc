/*
 * Text values for a role's category: bureau, company or employee.
 */
namespace GalneRen.Portal.Constants
{
     public class RoleType
     {
          public const string strBUREAU = "Bureau";
          public const string strCOMPANY = "Company";
          public const string strEMPLOYEE = "Employee";
     }
}
