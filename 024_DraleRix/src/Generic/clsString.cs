/*
 * Collects independent string helpers. They split a forename at its first space, check that every
 * character is of one kind with '.' also allowed, take left or right slices, read a property name
 * from a lambda, mask text, count regex matches and truncate. The static members build SQL text
 * and labels: GetUpdateString wraps names with QuoteName and binds the new value as @NewValue, and
 * EscapeApostrophes and GetApostrophesForDataString prepare literal text. GetUserFriendlyFieldName
 * strips a three-letter prefix and any enum or foreign key marker before ToSentenceCase spaces the
 * words. No state is kept between calls.
 */
using System;
using System.Linq;
using System.Text.RegularExpressions;
using System.Linq.Expressions;

namespace DraleRix.Generic
{
    public class clsString
    {
        /// <summary>
        /// Splits at the first space only, so "Mary Ann Jane" gives "Mary" and "Ann Jane". A name
        /// with no space goes whole into the first output and "" into the second. It returns true
        /// in every case, and a null name throws from Contains.
        /// </summary>
        public bool GetForenameSplit(string vstrForename, ref string rstrForename1, ref string rstrForename2)
        {
            Boolean blnRes = true;

            if ((vstrForename.Contains(" ")))
            {
                rstrForename1 = vstrForename.Substring(0, vstrForename.IndexOf(" "));
                rstrForename2 = vstrForename.Substring(vstrForename.IndexOf(" ") + 1);
            }
            else
            {
                rstrForename1 = vstrForename;
                rstrForename2 = "";
            }

            return blnRes;
        }

        /// <summary>
        /// Passes a string made only of digits and dots, with no check on how many dots, so "1.2.3"
        /// is true. An empty string is true because the loop never runs. The catch rethrows, so a
        /// null string still raises an exception to the caller.
        /// </summary>
        public bool IsNumeric(string vstrToCheck)
        {
            bool blnRes = true;

            try
            {
                foreach (char chr in vstrToCheck)
                {
                    if (!Char.IsDigit(chr) && chr != '.')
                    {
                        blnRes = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }
            return blnRes;
        }

        /// <summary>
        /// Same loop with letters and '.' allowed: "St.John" is true, "St. John" is false because
        /// of the space, and "" is true.
        /// </summary>
        public bool IsAlpha(string vstrToCheck)
        {
            bool blnRes = true;

            try
            {
                foreach (char chr in vstrToCheck)
                {
                    if (!Char.IsLetter(chr) && chr != '.')
                    {
                        blnRes = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }
            return blnRes;
        }

        /// <summary>
        /// Letters, digits and '.' pass, so "A1.b" is true, while any space or symbol makes it
        /// false.
        /// </summary>
        public bool IsAlphaNumeric(string vstrToCheck)
        {
            bool blnRes = true;
            try
            {
                foreach (char chr in vstrToCheck)
                {
                    if (!Char.IsLetterOrDigit(chr) && chr != '.')
                    {
                        blnRes = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }
            return blnRes;
        }

        /// <summary>
        /// Every character must be upper case or '.', so "A.B" is true and "AB1" is false because a
        /// digit is not upper case; "" is true.
        /// </summary>
        public bool IsUpper(string vstrToCheck)
        {
            bool blnRes = true;
            try
            {
                foreach (char chr in vstrToCheck)
                {
                    if (!Char.IsUpper(chr) && chr != '.')
                    {
                        blnRes = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }
            return blnRes;
        }

        /// <summary>
        /// Mirror of IsUpper: "a.b" is true and "ab1" is false.
        /// </summary>
        public bool IsLower(string vstrToCheck)
        {
            bool blnRes = true;
            try
            {
                foreach (char chr in vstrToCheck)
                {
                    if (!Char.IsLower(chr) && chr != '.')
                    {
                        blnRes = false;
                        break;
                    }
                }
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }
            return blnRes;
        }

        /// <summary>
        /// Takes the last intLength characters: "Payroll" with 3 starts at 7 - 3 = 4 and gives
        /// "oll". A length above the string's length gives a negative start, and the
        /// ArgumentOutOfRangeException from Substring is rethrown.
        /// </summary>
        public string Right(string vstrToCheck, int intLength)
        {
            String strRes = "";

            try
            {
                //return from the string, the length specified
                strRes = vstrToCheck.Substring(vstrToCheck.Length - intLength, intLength);
            }
            catch (Exception)
            {
                throw;
            }
            return strRes;
        }

        /// <summary>
        /// Takes the first intLength characters, so "Payroll" with 3 gives "Pay"; a length past the
        /// end throws from Substring.
        /// </summary>
        public string Left(string vstrToCheck, int intLength)
        {
            String strRes = "";

            try
            {
                //return from the string, the length specified
                strRes = vstrToCheck.Substring(0, intLength);
            }
            catch (Exception)
            {
                throw;
            }
            return strRes;
        }

        /// <summary>
        /// Reads the member name from a lambda such as x =&gt; x.Forename, giving "Forename". The
        /// body must itself be a member access. When a value-type property is read through an
        /// object result, the body is a conversion node and the cast throws InvalidCastException.
        /// </summary>
        public String GetPropertyNameFromObject<TModel, TProperty>(Expression<Func<TModel, TProperty>> property)
        {
            MemberExpression expression;

            try
            {
                expression = (MemberExpression)property.Body;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return expression.Member.Name;
        }

        /// <summary>
        /// Builds one '*' per character, so "abc" gives "***" and "" gives "". A null password
        /// passes the != "" test and then throws on Length.
        /// </summary>
        public String MaskPassword(string vstrPassword)
        {
            string strRes = "";
            int intPointer = 0;

            try
            {
                if (vstrPassword != "")
                {
                    while (intPointer < vstrPassword.Length)
                    {
                        intPointer = intPointer + 1;
                        strRes = strRes + "*";
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return strRes;
        }

        /// <summary>
        /// strSought is a regular expression pattern, not plain text, so "." counts every character
        /// and special characters need escaping. Matches do not overlap: "aaaa" with "aa" gives 2,
        /// and "aaa" with "aa" gives 1.
        /// </summary>
        public int GetNumberOfOccurances(string vstrSearched, string strSought)
        {
            int intRes = 0;
            try
            {
                var strMatches = Regex.Matches(vstrSearched, strSought);
                intRes = strMatches.Count;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return intRes;
        }

        public string TruncateString(string vstr, int vintMaxLength)
        {
            // Null and "" come back unchanged. Otherwise "Payroll" with 3 gives "Pay", and a limit
            // at or above the length returns the string as it is. A negative limit throws from
            // Substring.
            if (string.IsNullOrEmpty(vstr)) return vstr;
            return vstr.Length <= vintMaxLength ? vstr : vstr.Substring(0, vintMaxLength);
        }

        /// <summary>
        /// Builds the SQL with the new value as the parameter @NewValue, which
        /// clsDALDynamicSQL.UpdateRow is given with it; table, field and key names go in brackets.
        /// The key column is strKeyPrefix plus the table name without its first three characters,
        /// for example "tblEmployee" with "PK" gives "PKEmployee".
        /// </summary>
        public static string GetUpdateString(string strTableName, string strFieldName, string strNewValue, long lngPKPrimaryKey, string strDataType, string strKeyPrefix)
        {
            string strUpdate = "";

            try
            {
                // For "tblEmployee", "strForename", key 5 and prefix "PK" this yields Update
                // [tblEmployee] Set [strForename] = @NewValue Where [PKEmployee] = 5. The key is a
                // long, so it is written as digits without quotes. A table name under three
                // characters makes Substring(3) throw.
                strUpdate = "Update " + QuoteName(strTableName) + " Set " + QuoteName(strFieldName) + " = @NewValue Where " + QuoteName(strKeyPrefix + strTableName.Substring(3)) + " = " + lngPKPrimaryKey;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return strUpdate;
        }

        /// <summary>
        /// A SQL Server name in brackets, with any closing bracket in it doubled.
        /// </summary>
        public static string QuoteName(string strName)
        {
            // For example, "a]b" becomes "[a]]b]".
            return "[" + strName.Replace("]", "]]") + "]";
        }

        public static string EscapeApostrophes(string strValue)
        {
            string strRes = "";

            try
            {
                // Doubles each apostrophe, so "O'Neil" becomes "O''Neil".
                strRes = strValue.Replace("'", "''");
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return strRes;
        }
        /// <summary>
        /// Sets both outputs to an apostrophe only for the exact type names "System.String" and
        /// "System.DateTime". For any other type the ref values stay as the caller passed them, so
        /// callers must initialise them, for example to "".
        /// </summary>
        public static void GetApostrophesForDataString(ref string strDataPrefix, ref string strDataSuffix, string strDataType)
        {
            try
            {
                if ((strDataType == "System.String") | (strDataType == "System.DateTime"))
                {
                    strDataPrefix = "'";
                    strDataSuffix = "'";
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
        /// <summary>
        /// Traced for "lngFKLUPayFrequency": dropping three characters gives "FKLUPayFrequency",
        /// the FKLU branch removes four more to give "PayFrequency", and ToSentenceCase returns
        /// "Pay Frequency". FKLU is tested before FK because "FK" would also match and leave
        /// "LUPayFrequency". A name of fewer than three characters throws from Substring.
        /// </summary>
        public static string GetUserFriendlyFieldName(string strFieldName)
        {
            String strRes = "";

            try
            {
                //Get rid of the first 3 characters
                strRes = strFieldName.Substring(3);
                //If its an enum or FK then remove those for readability
                if (strRes.StartsWith("enm", StringComparison.Ordinal))
                {
                    //Strip off the 3 characters representing an enum
                    strRes = strRes.Substring(3);
                }
                else if (strRes.StartsWith("FKLU", StringComparison.Ordinal))
                {
                    //Strip off the 4 characters representing look up
                    strRes = strRes.Substring(4);
                }
                else if (strRes.StartsWith("FK", StringComparison.Ordinal))
                {
                    //Strip off the 2 characters representing foreign key
                    strRes = strRes.Substring(2);
                }
                //Insert whitespace where descesrning in case
                strRes = ToSentenceCase(strRes);
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return strRes;
        }

        public static string ToSentenceCase(string strToParse)
        {
          // Puts a space between each lower case letter and the upper case letter after it, so
          // "PayFrequencyID" becomes "Pay Frequency ID". Runs of capitals are not split, so
          // "NIRate" stays as it is. Digits and non-ASCII letters do not match the pattern.
          return Regex.Replace(strToParse, "[a-z][A-Z]", m => m.Value[0] + " " + m.Value[1]);
        }
    }
}
