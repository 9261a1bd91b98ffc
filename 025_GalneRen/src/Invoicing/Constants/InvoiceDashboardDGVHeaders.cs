/*
 * Holds the twelve column header texts for the invoice dashboard, running from the reference and
 * company columns through invoice number and date to the money columns and status. Because they
 * are const, their text is compiled into every caller, so changing one means rebuilding that code
 * too.
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceDashboardDGVHeaders
    {
        public const string strAcccountingReference = "Acc Ref";
        public const string strCompanyRef = "Co Ref";
        public const string strCompanyName = "Company Name";
        public const string strInvoiceNumber = "Invoice No";
        public const string strInvoiceDate = "Invoice Date";
        public const string strSubTotal = "Sub Total";
        public const string strDiscount = "Discount";
        public const string strVATPerc = "VAT %";
        public const string strNET = "NET";
        public const string strVAT = "VAT";
        public const string strTotal = "Total";
        public const string strStatus = "Status";
    }
}
