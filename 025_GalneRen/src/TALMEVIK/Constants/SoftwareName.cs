/*
 * Payroll software name and the file name of a PAYE DLL.
 */
namespace GalneRen.TALMEVIK.Constants
{
      public class SoftwareName
      {
          public const string strProvider_Software = "TALMEVIK Payroll";
          public const string strPAYEDLL = "PAYE1718.dll";
      }
}
