/*
 * When a P60 is released; the same three values as P45ReleaseTiming, plus strOn6thApril.
 */
namespace GalneRen.Portal.Constants
{
     public class P60ReleaseTiming
     {
          public const string strNone = "Never";
          public const string strOnUpload = "On Upload";
          public const string strOnLastPayDay = "On Last Pay Day";
          public const string strOn6thApril = "On 6th April";
     }
     
}
