/*
 * Holds result texts; the locked entry is lower-case acct_locked, unlike the upper-case entries
 * here and Status.strLOCKED.
 */
namespace DraleRix.WebResponse.Constants
{
    public class Result
    {
        #region Constants
            public const string strSUCCESS = "SUCCESS";
            public const string strBAD_TOKEN = "BAD TOKEN";
            public const string strFAILED = "FAILED";
            public const string strPARTIAL = "PARTIAL";
            public const string strLOCKED = "acct_locked";
        #endregion Constants
    }
}
