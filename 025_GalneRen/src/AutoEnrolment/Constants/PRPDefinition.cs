/*
 * String values for a period choice: none, pay period or tax period.
 */
namespace GalneRen.AutoEnrolment.Constants
{
     public class PRPDefinition
     {
          public const string strNONE = "None";
          public const string strPAY_PERIOD = "Pay Period";
          public const string strTAX_PERIOD = "Tax Period";
     }
}
