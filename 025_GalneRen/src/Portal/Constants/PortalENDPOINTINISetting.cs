using System.Linq;

namespace GalneRen.Portal.Constants
{
    /// <summary>
    /// This class describes the portal API endpoint settings from the INI file
    /// </summary>
    public class PortalEndpointINISetting
     {
        public const string strSettingName = "PortalEndpoint";
        public const string strDevelopment = "Development";
        public const string strTesting = "Testing";
        public const string strStaging = "Staging";
     }
}
