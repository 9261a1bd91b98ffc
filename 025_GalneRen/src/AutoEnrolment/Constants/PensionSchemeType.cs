/*
 * String values for the kind of pension scheme: none, occupational or personal.
 */
namespace GalneRen.AutoEnrolment.Constants
{
     public class PensionSchemeType
     {
          public const string strNONE = "None";
          public const string strOCCUPATIONAL = "Occupational";
          public const string strPERSONAL = "Personal";
     }
}
