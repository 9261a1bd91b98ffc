namespace DraleRix.WebService.Constants
{
    /// <summary>
    /// Content types:
    /// default / application/xml / application/json
    /// </summary>
    public class RequestContentType // REQUEST
    {
        #region Constants
            /// <summary>
            /// Default is a marker word, not a MIME type.
            /// </summary>
            public const string strDEFAULT = "Default";

            public const string strAPPLICATION_XML = "application/xml"; 
            public const string strAPPLICATION_JSON = "application/json";
        #endregion Constants
    }

    /// <summary>
    /// Accept types:
    /// default / text/xml / text/json
    /// </summary>
    public class ResponseAcceptType // RESPONSE
    {
        #region Constants
            /// <summary>
            /// Accept types use the text/ prefix, whereas the request content types above use
            /// application/.
            /// </summary>
            public const string strDEFAULT = "Default";

            public const string strTEXT_XML = "text/xml";
            public const string strTEXT_JSON = "text/json";
        #endregion Constants
    }
}
