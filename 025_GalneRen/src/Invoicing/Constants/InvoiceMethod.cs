/*
 * Lists the invoice method choices as constant strings: the "(None)" placeholder first, then three
 * payment arrangements.
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceMethod
    {
        public const string strNone = "(None)";
        public const string strCashWithOrder = "Cash with Order";
        public const string strPaymentOnAccount = "Payment on Account";
        public const string strDirectDebit = "Direct Debit";
    }
}
