/*
 * Supplies the column header texts for the company invoice status view: company, when it was last
 * invoiced, the predicted next invoice date and that invoice's status.
 */
namespace GalneRen.Invoicing.Constants
{
    public class CompanyInvoiceStatusDGVHeaders
    {
        public const string strCompanyName = "Company Name";
        public const string strLastInvoiced = "Last Invoiced";
        public const string strNextInoviceDue = "Predicted Next Invoice Due";
        public const string strNextInvoiceStatus = "Next Invoice Status";
    }
}
