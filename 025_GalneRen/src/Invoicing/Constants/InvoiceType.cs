/*
 * Holds the invoice type strings: the "(None)" placeholder, invoice and credit.
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceType
    {
        public const string strNone = "(None)";
        public const string strInvoice = "Invoice";
        public const string strCredit = "Credit";
    }
}
