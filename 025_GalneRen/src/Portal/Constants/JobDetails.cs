namespace GalneRen.Portal.Constants
{
     public class JobDetails
     {
          /// <summary>
          /// This is the base URL for the host that is Job.
          /// </summary>
          public const string strHostProduction = "https://job.payroll-portal.example"; // Note! No trailing backslash
          public const string strHostStaging = "https://staging-job.payroll-portal.example"; // Note! No trailing backslash
          public const string strHostTesting = "Not In Use!";
          public const string strHostDevelopment = "http://localhost:65105/";
    }
}
