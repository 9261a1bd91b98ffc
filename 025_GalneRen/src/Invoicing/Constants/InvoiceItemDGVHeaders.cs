/*
 * Holds the invoice item table header texts; the strSubTotal field carries the text "Total".
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceItemDGVHeaders
    {
        public const string strItemName = "Item Name";
        public const string strRate = "Rate";
        public const string strQuantity = "Quantity";
        public const string strSubTotal = "Total";
    }
}
