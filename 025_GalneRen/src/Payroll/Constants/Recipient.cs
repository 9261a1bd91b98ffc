/*
 * Recipient labels, where strCompanyAndEmployee joins the company and employee texts with an
 * ampersand.
 */
namespace GalneRen.Payroll.Constants
{
    public  class Recipient
    {
        public const string strNotSet = "Not Set";
        public const string strCompanyAndEmployee = "Company & Employee"; 
        public const string strCompany = "Company"; 
        public const string strEmployee = "Employee"; 

    }
}
