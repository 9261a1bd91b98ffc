namespace GalneRen.Portal.Constants
{
     public class APIDetails
     {
          /// <summary>
          /// This is the base URL for the API host that is currently being used.
          /// </summary>
          public const string strHostProduction = "https://api.payroll-services.example/";
          public const string strHostStaging = "https://staging-api.payroll-services.example/";
          public const string strHostTesting = "http://testing-api.payroll-services.example/";
          public const string strHostDevelopment = "http://localhost:55038/";

          public const string strVersionProduction = "v0.2";
          public const string strVersionStaging = "v0.2";
          public const string strVersionTesting = "v0.2";
          public const string strVersionDevelopment = "v0.2";

          public const string strCurrentVersion = "v0.2";
     }
}
