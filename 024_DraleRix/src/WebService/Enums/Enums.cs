using System;


namespace DraleRix.WebService.Enums
{
    ////////////////////  ENUMS  ////////////////////

    /// <summary>
    /// Enum of supported WebRequest Content Types
    /// </summary>
    public enum RequestContentType
    {
        /// <summary>
        /// Default is 0, the value when no content type is chosen.
        /// </summary>
        Default,
        ApplicationXML,
        ApplicationJSON
    }

    /// <summary>
    /// Enum of supported WebRequest Accept Types
    /// </summary>
    public enum ResponseAcceptType
    {
        /// <summary>
        /// Default is 0, the value when no accept type is chosen.
        /// </summary>
        Default,
        TextXML,
        TextJSON
    }
}
