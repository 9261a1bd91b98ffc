/*
 * Holds the price list band table headers: each band has a name, a payslip count range from one
 * number to another, and a price per payslip.
 */
namespace GalneRen.Invoicing.Constants
{
    public class PriceListBandDGVHeaders
    {
        public const string strBandName = "Band Name";
        public const string strFrom = "From (No. Payslips)";
        public const string strTo = "To (No. Payslips)";
        public const string strValue = "Price Per Payslip";
    }
}
