/*
 * Holds two token error texts; Bad Token differs in case from Result.strBAD_TOKEN.
 */
namespace DraleRix.WebResponse.Constants
{
    public class ErrorMesage
    {
        public const string strINVALID_SESSION_TOKEN = "Invalid Session Token";
        public const string strBAD_TOKEN = "Bad Token";
    }
}
