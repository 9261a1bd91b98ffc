namespace GalneRen.Portal.Constants
{
     public class WebsiteDetails
     {
          /// <summary>
          /// This is the base URL for the host that is currently being used.
          /// </summary>
          public const string strHost = "https://www.payroll-portal.example/";
    
          public const string strHostProduction = "https://www.payroll-portal.example/";
          public const string strHostStaging = "https://staging.payroll-portal.example/";
          public const string strHostTesting = "https://testing.payroll-portal.example/";
          public const string strHostDevelopment = "http://localhost:54641/";
     }
}
