/*
 * Holds TextBox styling constants: a hex foreground colour, one font size and a font family name.
 */
namespace NORMEVEX.Design.Constants
{
    public class TextBox
    {

        /* ForeColour */
        public const string strForeColour = "#404040";

        /* FontSize */
        public const int intFontSize = 11;

        /* FontFamily */
        public const string strFontFamily = "Segoe UI";

    }
}
