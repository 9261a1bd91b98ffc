/*
 * Holds status texts; four match Result's values exactly, while this class adds two unrecognised
 * cases and words locked as ACCOUNT LOCKED.
 */
namespace DraleRix.WebResponse.Constants
{
    public class Status
    {
        #region Constants
            public const string strSUCCESS = "SUCCESS";
            public const string strBAD_TOKEN = "BAD TOKEN";
            public const string strUNRECOGNISED_USER = "UNRECOGNISED USER";
            public const string strUNRECOGNISED_SOURCE = "UNRECOGNISED SOURCE";
            public const string strFAILED = "FAILED";
            public const string strPARTIAL = "PARTIAL";
            public const string strLOCKED = "ACCOUNT LOCKED";
        #endregion Constants
    }
}
