/*
 * Lists the seven payment method strings. "Direct Debit" has the same text as
 * InvoiceMethod.strDirectDebit, so a comparison by value matches across the two classes.
 */
namespace GalneRen.Invoicing.Constants
{
    public class PaymentMethod
    {
        public const string strNone = "(None)";
        public const string strCash = "Cash";
        public const string strCheque = "Cheque";
        public const string strAccountPayable = "Account Payable";
        public const string strDirectDebit = "Direct Debit";
        public const string strOnlineBankingPayment = "Online Banking Payment";
        public const string strBACS = "BACS";
    }
}
