/*
 * Display names for thirteen kinds of record. Values are spaced singular phrases that do not
 * always match the member name, as strEOYTotals holds EOY Total, so compare stored text against
 * the value and not against the member name.
 */
namespace GalneRen.Portal.Constants
{
     public class Entity
     {
          public const string strAdditionDeduction = "Addition Deduction";
          public const string strAEGroup = "AE Group";
          public const string strBeneficiary = "Beneficiary";
          public const string strCompany = "Company";
          public const string strDepartment = "Department";
          public const string strDivision = "Division";
          public const string strEmployee = "Employee";
          public const string strEmployeePension = "Employee Pension";
          public const string strEOYTotals = "EOY Total";
          public const string strLocation = "Location";
          public const string strPaymentSource = "Payment Source";
          public const string strPension = "Pension";
          public const string strUser = "User";
     }
}
