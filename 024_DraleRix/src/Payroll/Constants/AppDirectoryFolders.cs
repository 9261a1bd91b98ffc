namespace DraleRix.Payroll.Constants
{
    /// <summary>
    /// Folder names relative to the application directory, with no leading or trailing separator;
    /// strLOCAL_REPORTS nests under strDatafiles.
    /// </summary>
    public class AppDirectoryFolders
    {
        public const string strXML = "XML";
        public const string strDatafiles = "Datafiles";
        public const string strPDF = "PDF";
        public const string strPensionExports = "Pension Exports";
        /// <summary>
        /// Constant string for access to folder containing .rpt files stored on comms computer local
        /// updated at connection log on
        /// </summary>
        public const string strLOCAL_REPORTS = "Datafiles\\rpt";
    }
}
