/*
 * Supplies the eight column header texts for the invoice distribution list. Some match the
 * dashboard headers in meaning but not in text, such as "VAT (%)" here against "VAT %" there, so
 * the two sets cannot stand in for each other.
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceDistributionDGVHeaders
    {
        public const string strAccountingReference = "Acc Ref";
        public const string strCompanyName = "Company Name";
        public const string strInvoiceNumber = "Invoice Number";
        public const string strSubTotal = "Sub Total";
        public const string strDiscount = "Discount";
        public const string strVATPerc = "VAT (%)";
        public const string strVATAmount = "VAT";
        public const string strTotal = "Total";
    }
}
