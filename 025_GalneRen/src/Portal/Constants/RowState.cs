/*
 * Text values for a row's state: none, active or deleted.
 */
namespace GalneRen.Portal.Constants
{
     public class RowState
     {
          public const string strNONE = "None";
          public const string strACTIVE = "Active";
          public const string strDELETED = "Deleted";
     }
}
