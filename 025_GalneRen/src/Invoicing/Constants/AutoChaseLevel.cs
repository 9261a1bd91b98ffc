/*
 * Supplies the four auto-chase level strings, including the "(None)" placeholder that several
 * other option classes here also use.
 */
namespace GalneRen.Invoicing.Constants
{
    public class AutoChaseLevel
    {
        public const string strNone = "(None)";
        public const string strDoNotChase = "Do Not Chase";
        public const string strAprovalRequired = "Approval Required";
        public const string strAutomatic = "Automatic";
    }
}
