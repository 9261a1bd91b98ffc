/*
 * Names the three ways an amount can be held: none, a fixed value, or a rate.
 */
namespace DraleRix.Generic.Constants
{
    public class AmountType
    {
        #region Constants
            public const string strNone = "None";
            public const string strValue = "Value";
            public const string strRate = "Rate";
        #endregion Constants
    }
}
