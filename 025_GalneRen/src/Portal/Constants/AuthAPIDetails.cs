namespace GalneRen.Portal.Constants
{
     public class AuthAPIDetails
     {
          /// <summary>
          /// This is the base URL for the host that is currently being used.
          /// </summary>
          public const string strHostAuthenticationProduction = "https://auth.payroll-services.example/";
          public const string strHostAuthenticationStaging = "https://staging-auth.payroll-services.example/";
          public const string strHostAuthenticationTesting = "http://testing-auth.payroll-services.example/";
          public const string strHostAuthenticationDevelopment = "http://localhost:51106/";
    }
}
