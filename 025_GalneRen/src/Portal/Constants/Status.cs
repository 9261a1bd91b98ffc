/*
 * General status values; a Status class in WebResponse shares the name, so qualify it.
 */
namespace GalneRen.Portal.Constants
{
     public class Status
     {
          public const string strNONE = "None";
          public const string strACTIVE = "Active";
          public const string strINACTIVE = "Inactive";
          public const string strSUSPENDED = "Suspended";
     }
}
