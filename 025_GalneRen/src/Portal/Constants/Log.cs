/*
 * Holds two absolute log file paths; as verbatim strings, each backslash is kept as written.
 */
namespace GalneRen.Portal.Constants
{
    public class Log
    {
        #region Constants
            public const string strPORTAL_CLOUD_LOG = @"C:\IIS_Sites\logs\s1-talmevik-cloud_log.txt";
            public const string strPORTAL_SERVICE_LOG = @"C:\IIS_Sites\logs\s1-talmevik-service_log.txt";
        #endregion Constants
    }
}
