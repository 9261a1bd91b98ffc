/*
 * Product name text for the portal, the only web product listed.
 */
namespace GalneRen.Portal.Constants
{
     public class WebProducts
     {
          public const string strPortal = "TALMEVIK Portal";
     }
}
