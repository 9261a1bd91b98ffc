/*
 * Four payment type labels, each a single capitalised word: None, Ordinary, Bonus and Termination.
 */
namespace GalneRen.Payroll.Constants
{
    public  class PaymentType
    {
        public const string strNONE = "None";

        public const string strORDINARY = "Ordinary";

        public const string strBONUS = "Bonus";

        public const string strTERMINATION = "Termination";

        
    }
}
