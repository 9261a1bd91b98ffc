/*
 * Access levels as text; strNOACCESS holds None, followed by Read, Update and Create.
 */
namespace GalneRen.Portal.Constants
{
     public class Permission
     {
          public const string strNOACCESS = "None";
          public const string strREAD = "Read";
          public const string strUPDATE = "Update";
          public const string strCREATE = "Create";
     }
}
