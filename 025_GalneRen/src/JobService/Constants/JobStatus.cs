/*
 * Text values for a job's status: pending, executing, completed, failed, or no status at all.
 */
namespace GalneRen.JobService.Constants
{
     public class JobStatus
     {
          public const string strNoStatus = "";
          public const string strPending = "Pending";
          public const string strExecuting = "Executing";
          public const string strCompleted ="Completed";
          public const string strFailed = "Failed";
     }
}
