using System;
using System.Configuration;

namespace DORVAVO
{
    /// <summary>
    /// Hands the data layer its connection string: the TALMEVIKConnectionString setting of
    /// Properties/Settings. The program's config overrides it the way a connection-string setting
    /// is overridden, with the connectionStrings entry
    /// "DORVAVO.Properties.Settings.TALMEVIKConnectionString" (Mono's settings provider does not
    /// look there itself, so it is read here).
    /// </summary>
    public class clsConnection
    {
        private const string strSETTING_NAME = "DORVAVO.Properties.Settings.TALMEVIKConnectionString";

        /// <summary>
        /// Fills rstrConnection with the connection string; false when it is empty.
        /// </summary>
        public bool GetConnectionString(ref string rstrConnection)
        {
            bool blnSuccess = true;
            try
            {
                ConnectionStringSettings objConfigured = ConfigurationManager.ConnectionStrings[strSETTING_NAME];
                if (objConfigured != null)
                {
                    rstrConnection = objConfigured.ConnectionString;
                }
                else
                {
                    rstrConnection = Properties.Settings.Default.TALMEVIKConnectionString;
                }
                if (String.IsNullOrEmpty(rstrConnection))
                {
                    blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
