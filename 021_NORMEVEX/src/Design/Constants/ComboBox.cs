/*
 * Holds compile-time ComboBox styling values: three font sizes, a formatting flag and a hex
 * foreground colour string.
 */
namespace NORMEVEX.Design.Constants
{
    public class ComboBox
    {

        /* FontSize */
        public const int intSCBOFontSize = 9;
        public const int intCBOFontSize = 11;
        public const int intLCBOFontSize = 12;

        public const bool blnFormattingEnabled = true;
       /* ForeColour */
        public const string strForeColour = "#404040";
    }
}
