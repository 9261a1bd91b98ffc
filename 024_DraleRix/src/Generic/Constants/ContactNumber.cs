/*
 * Holds two fixed telephone numbers as display strings, written with a space rather than as digits
 * only.
 */
namespace DraleRix.Generic.Constants
{
    public class ContactNumber
    {
        #region Constants
            public const string strTALMEVIK = "01632 960001";
            public const string strGalralia = "01632 960002";
        #endregion Constants
    }
}
