/*
 * Holds two fixed strings: a software name and a library file name.
 */
namespace DraleRix.TALMEVIK.Constants
{
    public class SoftwareName
    {
        public const string strProvider_Software = "TALMEVIK Payroll";
        public const string strPAYEDLL = "PAYE1617.dll";

    }
}
