/*
 * Collects the leading letters of field names: four key prefixes sharing lng and one for booleans;
 * none begins another, so a StartsWith test matches at most one.
 */
namespace DraleRix.Generic.Constants
{
    public class FieldPrefix
    {
        #region Constants
            public const string strWebPrimaryKey = "lngWPK";
            public const string strWebForeignKey = "lngWFK";
            public const string strForeignKey = "lngFK";
            public const string strPrimaryKey = "lngPK";
            public const string strBoolean = "bln";
        #endregion Constants
    }
}
