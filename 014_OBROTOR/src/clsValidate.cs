/*
 * Stateless checks on free-text input: an email test built on System.Net.Mail.MailAddress, and a
 * tax code test whose accepted final letters depend on the tax year. ValidTaxCode parses the year,
 * picks the suffix set and strips a leading S as a Scottish marker. It then hands two-character
 * codes to Valid2CharacterTaxCode, or checks longer codes itself by their first and last
 * characters using clsString helpers. ValidEmail turns any exception into false, whereas the tax
 * code methods rethrow.
 */
using System;
using System.Data.SqlClient;
using System.Net.Mail;
using DraleRix.Generic;

namespace OBROTOR
{
    public class clsValidate
    {
        /// <summary>
        /// Returns true only when MailAddress parses the text and its Address equals the input
        /// exactly. A display-name form parses, but its Address holds only the address part, so the
        /// comparison fails.
        /// </summary>
        public  bool ValidEmail(string vstrEmail)
        {
            var blnValidEmail = true;
            try
            {
                // An empty string is rejected before parsing. Null is not equal to "", so it
                // reaches the MailAddress constructor, which throws, and the catch turns that into
                // false.
                if (vstrEmail == "")
                {
                    return false;
                }
                var objMailAddress = new System.Net.Mail.MailAddress(vstrEmail);
                return objMailAddress.Address == vstrEmail;
            }
            catch
            {
                blnValidEmail = false;
            }
            return blnValidEmail;
        }

        /// <SUMMARY>
        /// This function checks to ensure the tax code is valid, ignoring characters that
        /// may or may not be appended, either before or after the string.  I.E. L1, S1250L, S530A W1
        /// </SUMMARY>
        /// <PARAM name="vstrTaxCode">Tax Code to validate</PARAM>
        public bool ValidTaxCode(string vstrTaxCode, string vstrTaxYear)
        {
            var objValidate = new clsString();
            var blnReturn = true;
            string strValidSuffix = "";
            int intTaxYear;
            bool blnScottishTaxCode = false;

            try
            {
                // Only the first four characters of the tax year are used, e.g. "2016/17" gives
                // 2016. A shorter or non-numeric year throws, and the catch below rethrows rather
                // than returning false.
                intTaxYear = System.Convert.ToInt32(vstrTaxYear.Substring(0, 4));

                // Before 2015, exactly 2015, and 2016 onward each allow a different set of final
                // letters.
                if (intTaxYear < 2015)
                {
                    strValidSuffix = "LTPVJY";
                }
                else if (intTaxYear == 2015)
                {
                    strValidSuffix = "LMNPTY";
                }
                else
                {
                    strValidSuffix = "LMNT";
                }

                // A leading S is removed and remembered, so "S1250L" is checked as "1250L"; only
                // the two-character path uses the flag.
                if (vstrTaxCode.StartsWith("S"))
                {
                    blnScottishTaxCode = true;

                    vstrTaxCode = vstrTaxCode.Substring(1);
                }

                if (vstrTaxCode.Length >= 2 && vstrTaxCode.Length <= 7)
                {
                    string strTempValue;
                    if (vstrTaxCode.Trim().Length == 2)
                    {
                        strTempValue = vstrTaxCode;
                        blnReturn = Valid2CharacterTaxCode(strTempValue, intTaxYear, strValidSuffix, blnScottishTaxCode);
                    }
                    else if (vstrTaxCode.StartsWith(@"K"))
                    {
                        // For K codes only the last character is tested, e.g. "K475" passes "5" to
                        // IsNumeric.
                        strTempValue = objValidate.Right(vstrTaxCode, 1);
                        blnReturn = objValidate.IsNumeric(strTempValue);
                    }
                    else
                    {
                        // In 2016, "1250L" ends in L, which is in "LMNT", so "1250" is sent to
                        // IsNumeric. "1250Y" would fail this test in 2016 but pass it in 2015 and
                        // earlier, where Y is listed.
                        if (strValidSuffix.Contains(objValidate.Right(vstrTaxCode, 1)))
                        {
                            strTempValue = objValidate.Left(vstrTaxCode, vstrTaxCode.Length - 1);
                            blnReturn = objValidate.IsNumeric(strTempValue);
                        }
                        else
                        {
                            // Codes without a valid final letter pass only if the whole code
                            // occurs within this fixed string.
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
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <SUMMARY>
        /// This private level function validates vstrTaxCode if it is a 2 character entry field
        /// </SUMMARY>
        /// <PARAM name="vstrTaxCode">Tax Code to validate</PARAM>
        /// <RETURNS>Boolean</RETURNS>
        public bool Valid2CharacterTaxCode(string vstrTaxCode, int vintTaxYear, string vstrValidSuffix, bool vblnScottish)
        {
            var objValidate = new clsString();
            bool blnValid;

            blnValid = true;
            try
            {
                // ValidTaxCode calls this only after confirming that the trimmed code has length
                // 2.
                if (vstrTaxCode.Trim().Length == 2)
                {
                    // Codes found in the fixed list are accepted, subject to the year rules below.
                    // Any other code must be K plus a digit, or a digit followed by a final letter
                    // valid for the year, e.g. "9L" in 2016.
                    if ("NT|BR|D0|0T|CT|D1".Contains(vstrTaxCode) != true)
                    {
                        if (vstrTaxCode.StartsWith(@"K") == true)
                        {
                            blnValid = objValidate.IsNumeric(objValidate.Right(vstrTaxCode, 1));
                        }
                        else
                        {
                            if (vstrValidSuffix.Contains(objValidate.Right(vstrTaxCode, 1)))
                            {
                                blnValid = objValidate.IsNumeric(objValidate.Left(vstrTaxCode, 1));
                            }
                            else
                            {
                                blnValid = false;
                            }
                        }
                    }
                    else
                    {
                        // D1 is refused before 2011, and NT is refused for a Scottish code from
                        // 2016, so "SNT" in 2016 fails. Both checks run, and either one can clear
                        // the flag.
                        if (vintTaxYear < 2011 && vstrTaxCode == "D1")
                        {
                            blnValid = false;
                        }

                        //nt taxcode can't be used in scotland 
                        if (vintTaxYear >= 2016 && vstrTaxCode == "NT" && vblnScottish == true)
                        {
                            blnValid = false;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValid;
        }
    }
}
