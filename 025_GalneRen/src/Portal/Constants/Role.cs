/*
 * Role names as display text, from None and Registrant through the portal, company and employee
 * roles to an admin role; values are spaced and capitalised, so lookups must use the exact text,
 * such as Company Reader.
 */
namespace GalneRen.Portal.Constants
{
     public class Role
     {
          public const string strNONE = "None";
          public const string strREGISTRANT = "Registrant";
          public const string strPORTAL_ADMIN = "Portal Administrator";
          public const string strPORTAL_CREATOR = "Portal Creator";
          public const string strPORTAL_EDITOR = "Portal Editor";
          public const string strCOMPANY_ADMIN = "Company Administrator";
          public const string strCOMPANY_CREATOR = "Company Creator";
          public const string strCOMPANY_EDITOR = "Company Editor";
          public const string strCOMPANY_READER = "Company Reader";
          public const string strEMPLOYEE = "Employee";
          public const string strTALMEVIK_ADMIN = "Talmevik Admin";
     }
}
