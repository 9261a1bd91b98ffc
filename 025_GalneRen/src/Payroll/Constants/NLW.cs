/*
 * Holds one start date as a slash-separated string rather than as a DateTime.
 */
namespace GalneRen.Payroll.Constants
{
    public  class NLW
    {
        public const string strNLWStartDate = "01/04/2016";
    }
}
