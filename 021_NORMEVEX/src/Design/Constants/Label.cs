/*
 * Defines compile-time text styles for labels, each group a hex foreground colour, a font size and
 * a FontStyle: header title and subtitle, four KPI states, headings H1 to H6, a calendar warning
 * colour, control titles and paragraph text. Every FontStyle is Regular except the extra Bold
 * control title entry. Being const, the values are embedded in calling code at compile time.
 */
using System.Drawing;

namespace NORMEVEX.Design.Constants
{
    public class Label
    {

        /* Header Title */
        public const string strHeaderTitleForeColour = "#FFF";
        public const int intHeaderTitleFontSize = 19;
        public const System.Drawing.FontStyle enmHeaderTitleFontWeight =  System.Drawing.FontStyle.Regular;

        /* Header Subtitle */
        public const string strHeaderSubTitleForeColour = "#FFF";
        public const int intHeaderSubTitleFontSize = 11;
        public const System.Drawing.FontStyle enmHeaderSubTitleFontWeight = System.Drawing.FontStyle.Regular;




        /* KPI Label Selected */
          public const string strKPILabelSelectedForeColour = "#FFFFFF";
          /// <summary>
          /// The four KPI groups all use size 19 and Regular, so they differ only in foreground
          /// colour, and the selected and warning-selected groups hold the same colour value.
          /// </summary>
          public const int intKPILabelSelectedFontSize = 19;
          public const System.Drawing.FontStyle enmKPILabelSelectedFontWeight = System.Drawing.FontStyle.Regular;

         /* KPI Label Active */
          public const string strKPILabelActiveForeColour = "#842D91";
          public const int intKPILabelActiveFontSize = 19;
          public const System.Drawing.FontStyle enmKPILabelActiveFontWeight = System.Drawing.FontStyle.Regular;

        /* KPI Label Warning */
          public const string strKPILabelWarningForeColour = "#EE1111";
          public const int intKPILabelWarningFontSize = 19;
          public const System.Drawing.FontStyle enmKPILabelWarningFontWeight = System.Drawing.FontStyle.Regular;

        /* KPI Label Warning Selected */
          public const string strKPILabelWarningSelectedForeColour = "#FFFFFF";
          public const int intKPILabelWarningSelectedFontSize = 19;
          public const System.Drawing.FontStyle enmKPILabelWarningSelectedFontWeight = System.Drawing.FontStyle.Regular;
 

        /* H1 Label */
        public const string strH1ForeColour = "#404040";
        /// <summary>
        /// Heading sizes step down from 19 for H1 through 17, 15, 13 and 12 to 10 for H6, all with
        /// one colour; H1 matches the header title and KPI sizes, and H6 matches intPFontSize.
        /// </summary>
        public const int intH1FontSize = 19;
        public const System.Drawing.FontStyle enmH1FontWeight = System.Drawing.FontStyle.Regular;


        /* H2 Label */
        public const string strH2ForeColour = "#404040";
        public const int intH2FontSize = 17;
        public const System.Drawing.FontStyle enmH2FontWeight = System.Drawing.FontStyle.Regular;


        /* H3 Label */
        public const string strH3ForeColour = "#404040";
        public const int intH3FontSize = 15;
        public const System.Drawing.FontStyle enmH3FontWeight = System.Drawing.FontStyle.Regular;



        /* H4 Label */
        public const string strH4ForeColour = "#404040";
        public const int intH4FontSize = 13;
        public const System.Drawing.FontStyle enmH4FontWeight = System.Drawing.FontStyle.Regular;



        /* H5 Label */
        public const string strH5ForeColour = "#404040";
        public const int intH5FontSize = 12;
        public const System.Drawing.FontStyle enmH5FontWeight = System.Drawing.FontStyle.Regular;

        /* H6 Label */
        public const string strH6ForeColour = "#404040";
        public const int intH6FontSize = 10;
        public const System.Drawing.FontStyle enmH6FontWeight = System.Drawing.FontStyle.Regular;




        /// <summary>
        /// Holds the same colour string as strKPILabelWarningForeColour but is a separate constant,
        /// so the two have to be edited together to stay matched.
        /// </summary>
        public const string strCalendarLabelWarningForeColour = "#EE1111";





        /* Control title */
        public const string strControlTitleForeColour = "#404040";
        public const int intControlTitleFontSize = 11;
        public const System.Drawing.FontStyle enmControlTitleFontWeight = System.Drawing.FontStyle.Regular;

        /// <summary>
        /// FontStyle is a flags enum whose Regular value is zero, so this Bold entry can stand
        /// alone or be combined with other styles; it pairs with the control title colour and size
        /// above.
        /// </summary>
        public const System.Drawing.FontStyle enmControlTitleBoldFontWeight = System.Drawing.FontStyle.Bold;


        /* P */
        public const string strPForeColour = "#404040";
        public const int intPFontSize = 10;
        public const System.Drawing.FontStyle enmPFontWeight = System.Drawing.FontStyle.Regular;
    }
}
