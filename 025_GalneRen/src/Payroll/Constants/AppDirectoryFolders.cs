/*
 * Holds folder name strings, all of them single names except one.
 */
namespace GalneRen.Payroll.Constants
{
    public class AppDirectoryFolders
    {
        public const string strXML = "XML";
        
        public const string strDatafiles = "Datafiles";
        public const string strPDF = "PDF";
        public const string strPensionExports = "Pension Exports";
        /// <summary>
        /// The value is Datafiles, a backslash, then rpt. It is the one nested path here, and it
        /// repeats the strDatafiles text instead of referring to it.
        /// </summary>
        public const string strLOCAL_REPORTS = "Datafiles\\rpt";

        public const string strCompanyImport = "Company Import";

        public const string strDebug = "DEBUG";

        public const string strDevMsg = "TALMEVIK DEV MSG";
    }
}
