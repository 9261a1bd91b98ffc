/*
 * Messages for the three states of creating a database: in progress, succeeded or failed.
 */
namespace GalneRen.Portal.Constants
{
     public class DatabaseCreationState
     {
          public const string strCreating = "Creating Database";
          public const string strCreated = "Database Created Successfully";
          public const string strFailed = "Database Creation Failed";
     }
}
