/*
 * Holds file extensions in lower case without the leading dot, so a caller adds the dot when
 * building a file name.
 */
namespace DraleRix.Generic.Constants
{
    public class FileExtension
    {
        #region Constants
            public const string strXML = "xml";
            public const string strJSON = "json";
            public const string strPDF = "pdf";
            public const string strTXT = "txt";
            public const string strCSV = "csv";
        #endregion Constants
    }
}
