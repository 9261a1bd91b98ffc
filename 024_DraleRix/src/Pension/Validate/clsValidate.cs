/*
 * Accepts a reference only if it is exactly "EMP" followed by nine digits. The length test fixes
 * the reference at twelve characters, so the unanchored pattern can only match the whole string.
 * Lower-case "emp" passes the first check but fails the second, and null input throws.
 */
using System;
using System.Linq;
using System.Text.RegularExpressions;

namespace DraleRix.Pension.Validate
{
    public class clsValidate
    {
        public bool ValidNESTReference(string vstrNESTReference)
        {
            bool blnReturn = false;
            try
            {
                if (vstrNESTReference.ToUpper().Contains("EMP"))
                {
                    if (vstrNESTReference.Contains("EMP"))
                    {
                        if (vstrNESTReference.Length == 12)
                        {
                            blnReturn = Regex.IsMatch(vstrNESTReference, "EMP[0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9]");
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
    }
}
