/*
 * Three kinds of employee reference for communications: staff number, NI number or payroll ID.
 */
namespace DraleRix.Pensions.Constants
{
    public class EmployeeReferenceTypeForComms
    {
        public const string strSTAFF_NUMBER = "Staff Number";
        public const string strNI_NUMBER = "NI Number";
        public const string strPAYROLL_ID = "Payroll ID";
    }
}
