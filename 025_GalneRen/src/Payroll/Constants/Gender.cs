/*
 * Gender labels, including strBOTH as a third value beside Male and Female.
 */
namespace GalneRen.Payroll.Constants
{
    public  class Gender
    {
        public const string strMALE = "Male";

        public const string strFEMALE = "Female";

        public const string strBOTH = "Both";
    }
}
