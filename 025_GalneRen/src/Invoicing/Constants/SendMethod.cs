/*
 * Lists the send method choices as constant strings: print, email, portal, or the "(None)"
 * placeholder.
 */
namespace GalneRen.Invoicing.Constants
{
    public class SendMethod
    {
        public const string strNone = "(None)";
        public const string strPrint = "Print";
        public const string strEmail = "Email";
        public const string strPortal = "Portal";
    }
}
