using System;
using System.Linq;
using GalneRen.TALMEVIK.Constants;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Class for Payroll Constants
    /// </summary>
    public class clsPayroll
    {
        /// <summary>
        /// Class for P60 contants
        /// </summary>
        public class P60
        {
            /// <summary>
            /// Method to get the P60 Substitute footer string for the tax year
            /// </summary>
            /// <param name="intTaxYear"></param>
            /// <returns></returns>
            public static string GetP60SubstituteFooter(int intTaxYear)
            {                
                // intTaxYear must have at least four digits, such as 1920, or Substring throws;
                // "20" is put in front, so 1920 gives "P60 2019-20 (Substitute)(TALMEVIK)".
                return "P60 20" + intTaxYear.ToString().Substring(0, 2) + "-" + intTaxYear.ToString().Substring(2, 2)+ " (Substitute)(TALMEVIK)";
            }


            /// <summary>
            /// Method to get the tax year end year from the tax year
            /// </summary>
            /// <param name="intTaxYear"></param>
            /// <returns></returns>
            public static int GetP60TaxYear(int intTaxYear)
            {
                // Reads the third and fourth digits as the end year: 1920 gives 20 + 2000 = 2020.
                // Fewer than four digits throws.
                int intReturn = Convert.ToInt32(intTaxYear.ToString().Substring(2, 2)) + 2000;
                return intReturn;                
            }
        }

        /// <summary>
        /// Class for Absence contants
        /// </summary>
        public class Absence
        {
            /// <summary>
            /// Method to get the absence types for employer pension
            /// </summary>
            /// <returns></returns>
            public static string GetAbsenceTypeforERPensionList()
            {
                // Build comma-delimited string of AbsenceTypePKs
                string strReturn =  ((int)Payroll.Enums.Absence.AbsenceTypeMagsSMP).ToString() + "," +
                                    ((int)Payroll.Enums.Absence.AbsenceTypeSPPSMP).ToString() + "," +
                                    ((int)Payroll.Enums.Absence.AbsenceTypeUnpaidMaternity).ToString() + "," +
                                    ((int)Payroll.Enums.Absence.AbsenceTypeOtherMaternity).ToString();
                                    
                // The order is fixed, with no spaces, so callers can use the list as-is in an IN
                // clause or split it on commas.
                return strReturn;
            }
        }
    }
}
