/*
 * Gathers compile-time settings for a WinForms DataGridView: behaviour flags, hex colour strings,
 * font sizes, row and header dimensions, and enum modes. Being const, each value is embedded in
 * calling code, so a change only takes effect once that code is rebuilt.
 */
using System.Windows.Forms;

namespace NORMEVEX.Design.Constants
{
    public class DataGridView
    {

        public const bool blnAllowUserToAddRow = false;
        public const bool blnAllowUserToDeleteRow = false;

        public const bool blnAllowUserToResizeRow = false;
       
        public const string strAlternatingRowBGColour = "#FCFCFC";
        public const string strAlternatingRowForeColour = "#404040";


        /// <summary>
        /// #FFF is three-digit shorthand while most colours here use six digits, so whatever parses
        /// these strings needs to accept both forms.
        /// </summary>
        public const string strDefaultCellStyleBGColour = "#FFF";
        public const int intDefaultCellFontSize = 10;
        public const string strDefaultCellStyleForeColour = "#404040";

        /// <summary>
        /// EnableHeadersVisualStyles has to stay false for the custom header background, font and
        /// colour below to show; when it is true, WinForms draws headers with the system theme and
        /// ignores those header styles.
        /// </summary>
        public const bool blnEnabledHeadersVisualStyles = false;

        public const bool blnReadOnly = false;

        public const bool blnRowHeadersVisible = false;

        /// <summary>
        /// Same value as intDefaultCellFontSize and intRowFontSize, but each is its own constant,
        /// so editing one leaves the others at 10.
        /// </summary>
        public const int intRowsDefaultCellStyleFontSize = 10;
        public const string strRowsDefaultCellStyleForeColour = "#404040";
        public const int intRowsDefaultCellStylePadding = 5;

        public const int intRowTemplateDividerHeight = 1;
        public const int intRowTemplateHeight = 50;

        public const ScrollBars enmScrollBars = System.Windows.Forms.ScrollBars.None;

        public const System.Windows.Forms.DataGridViewSelectionMode enmSelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;

        public const int intRowFontSize = 10;

        public const System.Windows.Forms.DataGridViewAutoSizeRowsMode enmAutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells;

        public const System.Windows.Forms.DataGridViewAutoSizeColumnsMode emnAutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;

        public const string strBackgroundColour = "#FFF";

        public const System.Windows.Forms.BorderStyle enmBorderStyle = System.Windows.Forms.BorderStyle.None;

        public const System.Windows.Forms.DataGridViewCellBorderStyle enmCellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None;

        public const System.Windows.Forms.DataGridViewHeaderBorderStyle enmColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;

        public const string strColumnHeadersBGColour = "#F5F5F5";
        public const int intColumnHeadersFontSize = 10;
        public const string strColumHeaderForeColour = "#404040";

        public const int intColumnHeadersHeight = 32;

        /// <summary>
        /// DisableResizing keeps the header height fixed at intColumnHeadersHeight and stops users
        /// dragging it; the AutoSize mode would instead compute the height from the header content.
        /// </summary>
        public const System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode enmColumnHeadersAutoResize = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing;

    }
}
