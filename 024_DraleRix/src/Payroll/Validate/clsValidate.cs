using System;
using System.Text.RegularExpressions;
using System.Linq;

namespace DraleRix.Payroll.Validate
{
    /// <summary>
    /// Format checks for tax codes, postcodes and e-mail addresses.
    /// </summary>
    public class clsValidate
    {
        /// <summary>
        /// <para>Valid Tax codes are any that belong to the following group sets, where n is any numeric value.</para>
        /// <para>BR,D0,D1,NT,OT,CT,nL,nLn,nLM,nLW,nM,nMN,nN,nNL,nT,nTN,nX,nXn,nXL,nXLn,nXLM,nXLW,nXM,nXN,nXT,nXTN,Kn,SnL,SnLn,SnLM,SnLW,SnM,SnMN,SnN, SnNL,SnT,SnTN,SnX,SnXn,SnXL,SnXLn,SnXLM,SnXLW,SnXM,SnXN,SnXT,SnXTN,SKn</para>
        /// </summary>
        /// <param name="vstrTaxCode">To be validated</param>
        /// <returns>True if valid tax code, otherwise false.</returns>
        public bool ValidTaxCode(string vstrTaxCode, string vstrTaxYear)
        {
            Generic.clsString objString = new Generic.clsString();
            bool blnReturn = true;
            string strValidSuffix = "";
            int intTaxYear = 0;

            try
            {
                // vstrTaxYear must start with a four-digit year; a shorter or non-numeric value
                // throws, and the catch rethrows it. A null tax code also throws.
                intTaxYear = System.Convert.ToInt32(vstrTaxYear.Substring(0, 4));
                //M and N suffixes only valid from 2015/16
                if (intTaxYear < 2015)
                {
                    // Before 2015, V and J are accepted as suffixes; from 2015, M and N take their
                    // place.
                    strValidSuffix = "LTPVJY";
                }
                else
                {
                    strValidSuffix = "LMNPTY";
                }

                //Leading 'S' not relevant to validity.
                if (vstrTaxCode.StartsWith("S"))
                {
                    vstrTaxCode = vstrTaxCode.Substring(1);
                }

                if (vstrTaxCode.Length >= 2 && vstrTaxCode.Length <= 7)
                {
                    //2 Characters is always valid.
                    if (vstrTaxCode.Trim().Length == 2)
                    {
                        // Two-character codes such as "BR" or "1L" have their own rules.
                        blnReturn = Valid2CharacterTaxCode(vstrTaxCode, intTaxYear, strValidSuffix);
                    }
                    else
                    {
                        if (vstrTaxCode.StartsWith("K"))
                        {
                            // For K codes only the last character is checked as numeric.
                            blnReturn = objString.IsNumeric(objString.Right(vstrTaxCode, 1));
                        }
                        else
                        {
                            if (strValidSuffix.Contains(objString.Right(vstrTaxCode, 1)))
                            {
                                // Everything before the suffix letter must be numeric, e.g.
                                // "1100L" checks "1100".
                                blnReturn = objString.IsNumeric(objString.Left(vstrTaxCode, vstrTaxCode.Length - 1));
                            }
                            else
                            {
                                // Contains tests vstrTaxCode as a substring of this text, not as a
                                // whole entry.
                                if ("CT0|CTI|LTD".Contains(vstrTaxCode))
                                {
                                    blnReturn = true;
                                }
                                else
                                {
                                    blnReturn = false;
                                }
                            }
                        }
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                // The bare throw keeps the original stack; the false set above is never returned.
                throw;
            }
            
            return blnReturn;
        }

        /// <summary>
        /// Any 2 character tax code other than N/T, B/R, D0 is always valid.
        /// </summary>
        /// <param name="vstrTaxCode">Tax code to be validated.</param>
        /// <param name="vintTaxYear">Some tax codes (D1) not valid before certain tax years.</param>
        /// <returns>True if tax code is valid, false otherwise.</returns>
        public bool Valid2CharacterTaxCode(string vstrTaxCode, int vintTaxYear, string vstrValidSuffix)
        {
            Generic.clsString objString = new Generic.clsString();
            bool blnReturn = true;
            try
            {
                if (vstrTaxCode.Trim().Length == 2)
                {
                    // Listed codes pass without further checks, except D1 before 2011. The test is
                    // a substring match against this text.
                    if (!("NT|BR|D0|0T|CT|D1".Contains(vstrTaxCode)))
                    {
                        if (vstrTaxCode.StartsWith("K"))
                        {
                            blnReturn = objString.IsNumeric(objString.Right(vstrTaxCode, 1));
                        }
                        else
                        {
                            // A digit followed by a valid suffix letter, e.g. "0L".
                            if (vstrValidSuffix.Contains(objString.Right(vstrTaxCode, 1)))
                            {
                                blnReturn = objString.IsNumeric(objString.Left(vstrTaxCode, 1));
                            }
                            else
                            {
                                blnReturn = false;
                            }
                        }
                    }
                    else
                    {
                        if (vintTaxYear < 2011 && vstrTaxCode == "D1")
                        {
                            blnReturn = false;
                        }
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Check If Post code is correctly formatted
        /// </summary>
        /// <param name="vstrPostcode"></param>
        /// <returns></returns>
        public bool ValidPostCode(string vstrPostcode)
        {
            bool blnReturn = false;
            try
            {
                // Input is upper-cased first, so lower-case postcodes pass. The pattern is
                // anchored, so the whole text must be the postcode, and exactly one space must
                // separate the two halves. [A-Z-[QVX]] is .NET character class subtraction.
                blnReturn = Regex.IsMatch(vstrPostcode.Trim().ToUpper(), @"^((GIR 0AA)|((([A-Z-[QVX]][0-9][0-9]?)|(([A-Z-[QVX]][A-Z-[IJZ]][0-9][0-9]?)|(([A-Z-[QVX]][0-9][A-HJKSTUW])|([A-Z-[QVX]][A-Z-[IJZ]][0-9][ABEHMNPRVWXY])))) [0-9][A-Z-[CIKMOV]]{2}))$");
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Check If email is correctly formatted
        /// </summary>
        /// <param name="vstrEmailAddress"></param>
        /// <returns></returns>
        public bool ValidEmailAddress(string vstrEmailAddress)
        {
            bool blnReturn = true;
            try
            {
                // Anchored at both ends. Domain labels are 1 to 63 characters and start and end
                // with a letter or digit; no dot is required after the @.
                blnReturn = Regex.IsMatch(vstrEmailAddress, @"^[a-zA-Z0-9.!#$%&'*+/=?^_`{|}~-]+@[a-zA-Z0-9](?:[a-zA-Z0-9-]{0,61}[a-zA-Z0-9])?(?:\.[a-zA-Z0-9](?:[a-zA-Z0-9-]{0,61}[a-zA-Z0-9])?)*$");
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
    }
}
