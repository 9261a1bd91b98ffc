/*
 * Names the three rules for choosing an invoice date: the generation date, the last day of the
 * period, or that last day unless within the period.
 */
namespace GalneRen.Invoicing.Constants
{
    public class InvoiceDateOption
    {
        public const string strGenerationDate = "Generation Date";
        public const string strLastDayOfPeriod = "Last Day of Period";
        public const string strLastDayOfPeriodUnlessWithinPeriod = "Last Day of Period Except Within Period";
    }
}
