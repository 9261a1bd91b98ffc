/*
 * Provides two device information XML strings that ask for EMF output with quarter-inch margins on
 * every side, one upright and one turned sideways. Each is built by joining constant literals,
 * which C# folds into a single string at compile time.
 */
namespace GalneRen.Reports.Constants
{
    public class DeviceInfo
    {
        /// <summary>
        /// The page is 8.5in wide by 11in high; the two spaces before each element only add
        /// whitespace between the XML elements.
        /// </summary>
        public const string strA4_PORTRAIT = @"<DeviceInfo>" +
                                             "  <OutputFormat>EMF</OutputFormat>" +
                                             "  <PageWidth>8.5in</PageWidth>" +
                                             "  <PageHeight>11in</PageHeight>" +
                                             "  <MarginTop>0.25in</MarginTop>" +
                                             "  <MarginLeft>0.25in</MarginLeft>" +
                                             "  <MarginRight>0.25in</MarginRight>" +
                                             "  <MarginBottom>0.25in</MarginBottom>" +
                                             "</DeviceInfo>";

        /// <summary>
        /// Same settings with width and height swapped to 11in by 8.5in, so only the orientation
        /// differs.
        /// </summary>
        public const string strA4_LANDSCAPE = @"<DeviceInfo>" +
                                             "  <OutputFormat>EMF</OutputFormat>" +
                                             "  <PageWidth>11in</PageWidth>" +
                                             "  <PageHeight>8.5in</PageHeight>" +
                                             "  <MarginTop>0.25in</MarginTop>" +
                                             "  <MarginLeft>0.25in</MarginLeft>" +
                                             "  <MarginRight>0.25in</MarginRight>" +
                                             "  <MarginBottom>0.25in</MarginBottom>" +
                                             "</DeviceInfo>";
    }
}
