/*
 * Two CHAPS payment timing labels: normal and same day.
 */
namespace GalneRen.Payroll.Constants
{
    public class CHAPSPaymentType
    {
        public const string strNormal = "Normal";

        public const string strSameDay = "Same Day";
    }
}
