using System;


namespace DraleRix.WebResponse.Enums
{
    ////////////////////  ENUMS  ////////////////////

    /// <summary>
    /// WebRequest Actions
    /// </summary>
    public enum Action
    {
        /// <summary>
        /// Member names match the HTTP method names, so ToString() gives the verb text.
        /// </summary>
        GET,
        POST,
        PUT,
        DELETE,

    }
}
