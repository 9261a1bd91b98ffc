/*
 * Holds numeric and date format strings; the zero digits in the numeric ones always print, so 3
 * formats as 3.0000 as a rate and 3.00 as currency.
 */
namespace DraleRix.Generic.Constants
{
    public class Format
    {
        #region Constants
            public const string str_RATE_FORMAT = "###################0.0000";
            public const string str_CURRENCY_FORMAT = "################0.00";
            public const string str_DATE_FORMAT = "dd/MM/yyyy";
        #endregion Constants
    }
}
