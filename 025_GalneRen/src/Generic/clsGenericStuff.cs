using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Linq.Expressions;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Serialization;

namespace GalneRen.Generic
{
    public class clsString
    {
        /// <summary>
        /// Get first name from forename
        /// </summary>
        /// <param name="vstrForenames"></param>
        /// <returns></returns>
        public static string GetFirstNameFromForename(string vstrForenames)
        {
            string strReturn = "";

            try
            {
                if (vstrForenames.Contains(" "))
                {
                    strReturn = vstrForenames.Substring(0, vstrForenames.IndexOf(" "));
                }
                else
                {
                    strReturn = vstrForenames;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strReturn;
        }

        public bool GetForenameSplit(string vstrForename, ref string rstrForename1, ref string rstrForename2)
        {
            bool blnReturn = true;

            if (vstrForename.Contains(" "))
            {
                rstrForename1 = vstrForename.Substring(0, vstrForename.IndexOf(" "));
                rstrForename2 = vstrForename.Substring(vstrForename.IndexOf(" ") + 1);
            }
            else
            {
                rstrForename1 = vstrForename;
                rstrForename2 = "";
            }

            return blnReturn;
        }

        /// <summary>
        /// Check string to see if is a number (include decimals)
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <returns></returns>
        public bool IsNumeric(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char c in vstrToCheck)
                {
                    if (!(Char.IsDigit(c) || c == '.'))
                    {
                        blnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Check string to see if is made of letters (include decimals)
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <returns></returns>
        public bool IsAlpha(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char c in vstrToCheck)
                {
                    if (!(Char.IsLetter(c) || c == '.'))
                    {
                        blnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Check string to see if is a alpha numeric (include decimals)
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <returns></returns>
        public bool IsAlphaNumeric(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char c in vstrToCheck)
                {
                    if (!(Char.IsLetterOrDigit(c) || c == '.'))
                    {
                        blnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Check string to see if it is upper (including decimal places)
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <returns></returns>
        public bool IsUpper(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char c in vstrToCheck)
                {
                    if (!(Char.IsUpper(c) || c == '.'))
                    {
                        blnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Check string to see if it is lower (including decimal places)
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <returns></returns>
        public bool IsLower(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char c in vstrToCheck)
                {
                    if (!(Char.IsLower(c) || c == '.'))
                    {
                        blnReturn = false;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Return a given string from the right hand cside
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <param name="intLength"></param>
        /// <returns></returns>
        public string Right(string vstrToCheck, int intLength)
        {
            string strReturn = "";
            try
            {
                strReturn = vstrToCheck.Substring(vstrToCheck.Length - intLength, intLength);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return strReturn;
        }

        /// <summary>
        /// Return a given string from the left hand cside
        /// </summary>
        /// <param name="vstrToCheck"></param>
        /// <param name="intLength"></param>
        /// <returns></returns>
        public string Left(string vstrToCheck, int intLength)
        {
            string strReturn = "";
            try
            {
                strReturn = vstrToCheck.Substring(0, intLength);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return strReturn;
        }

        //http://stackoverflow.com/questions/491429/asp-net-mvc-getting-property-name-as-a-string-value-in-view
        public string GetPropertyNameFromObject<TModel, TProperty>(Expression<Func<TModel, TProperty>> property)
        {
            MemberExpression member;
            try
            {
                member = (MemberExpression)property.Body;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return member.Member.Name;
        }

        /// <summary>
        /// Mask password (i.e. place "*" in the lace of the password)
        /// </summary>
        /// <param name="vstrPassword"></param>
        /// <returns></returns>
        public string MaskPassword(string vstrPassword)
        {
            string strReturn = "";
            int intCount = 0;

            try
            {
                if (vstrPassword != "")
                {
                    while (intCount < vstrPassword.Length)
                    {
                        intCount += 1;
                        strReturn += "*";
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strReturn;
        }

        public int GetNumberOfOccurances(string vstrSearched, string strSought)
        {
            int intReturn = 0;

            try
            {
                intReturn = Regex.Matches(vstrSearched, strSought).Count;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return intReturn;
        }

        public string GetRandomString(int vstLength, bool vblnUpper)
        {
            string strPossibleChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789";
            char[] _SGenerate = new char[Math.Max(vstLength, 0)];
            Random rndStart = new Random();
            string strReturn = "";

            try
            {
                for (int i = 0; i < _SGenerate.Length; i++)
                {
                    _SGenerate[i] = strPossibleChars[rndStart.Next(strPossibleChars.Length)];
                }
                strReturn = new string(_SGenerate);

                if (vblnUpper)
                {
                    strReturn = strReturn.ToUpper();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strReturn;
        }

        public string TruncateString(string vstr, int vintMaxLength)
        {
            return (string.IsNullOrEmpty(vstr)) ? vstr : (vstr.Length <= vintMaxLength) ? vstr : vstr.Substring(0, vintMaxLength);
        }

        public string RemoveOuterTagFromXml(string vstrXml, string vstrTagToRemove)
        {
            string strReturn = "";
            string strStartTag = "";
            int intStartPos = 0;
            int intEndPos = 0;

            try
            {
                if (vstrXml != "")
                {
                    vstrTagToRemove = vstrTagToRemove.Replace("<", "");
                    vstrTagToRemove = vstrTagToRemove.Replace("/", "");

                    strStartTag = "<" + vstrTagToRemove + ">";
                    intStartPos = vstrXml.IndexOf(strStartTag);
                    intEndPos = vstrXml.IndexOf("</" + vstrTagToRemove + ">");
                    strReturn = vstrXml.Substring((intStartPos + strStartTag.Length), (intEndPos - intStartPos - strStartTag.Length));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strReturn;
        }

        /// <summary>
        /// The new value is not written into the SQL: it stands as the parameter @NewValue, which
        /// clsDALDynamicSQL.UpdateRow is given with it. Table, field and key names go in brackets.
        /// </summary>
        public static string GetUpdateString(string strTableName, string strFieldName, string strNewValue, long lngPKPrimaryKey, string strDataType, string strKeyPrefix)
        {
            string strReturn = "";

            try
            {
                if (strTableName == "CompanySetting")
                {
                    // CompanySetting table is a REC table so use same SQL as a CO table (can only update fields in CompanySetting not in general CompanyRegister so can do safely)
                    strReturn = "Update tblCompany Set " + QuoteName(strFieldName) + " = @NewValue Where " + QuoteName(strKeyPrefix + "Company") + " = " + lngPKPrimaryKey;
                }
                else
                {
                    strReturn = "Update " + QuoteName(strTableName) + " Set " + QuoteName(strFieldName) + " = @NewValue Where " + QuoteName(strKeyPrefix + strTableName.Substring(3)) + " = " + lngPKPrimaryKey;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strReturn;
        }


        /// <summary>
        /// A SQL Server name in brackets, with any closing bracket in it doubled.
        /// </summary>
        public static string QuoteName(string strName)
        {
            return "[" + strName.Replace("]", "]]") + "]";
        }

        public static string EscapeApostrophes(string strValue)
        {
            string strString = "";

            try
            {
                strString = strValue.Replace("'", "''");
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strString;
        }

        public static void GetApostrophesForDataString(ref string strDataPrefix, ref string strDataSuffix, string strDataType)
        {
            try
            {
                if (strDataType.Contains("System.String") | strDataType.Contains("System.DateTime"))
                {
                    strDataPrefix = "'";
                    strDataSuffix = "'";
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }


    public static class clsStringStatic
    {
        /// <summary>
        /// Serializes the given object to string
        /// </summary>
        /// <param name="objectInstance"></param>
        /// <returns></returns>
        public static string XmlSerializeToString(this object objectInstance)
        {
            try
            {
                var serializer = new XmlSerializer(objectInstance.GetType());
                var sb = new StringBuilder();

                using (TextWriter writer = new StringWriter(sb))
                {
                    serializer.Serialize(writer, objectInstance);
                }

                return sb.ToString();
            }
            catch(Exception X)
            {
                throw X;
            }
        }

        /// <summary>
        /// (Generic) Deserializes the string into an instance for the specified .NET type.
        /// </summary>
        /// <typeparam name="T">Type to deserialize into</typeparam>
        /// <param name="objectData">Object's xml string representation</param>
        /// <returns></returns>
        public static T XmlDeserializeFromString<T>(this string objectData)
        {
            try
            {
                return (T)XmlDeserializeFromString(objectData, typeof(T));
            }
            catch (Exception X)
            {
                throw X;
            }
         }

        /// <summary>
        /// Deserializes the string into an instance for the specified .NET type.
        /// </summary>
        /// <param name="objectData"></param>
        /// <param name="type"></param>
        /// <returns></returns>
        public static object XmlDeserializeFromString(this string objectData, Type type)
        {
            var serializer = new XmlSerializer(type);
            object result;
            try
            {
                using (TextReader reader = new StringReader(objectData))
                {
                    result = serializer.Deserialize(reader);
                }
            }
            catch (Exception X)
            {
                throw X;
            }
            return result;
        }

        /// <summary>
        /// Clean a string of any commas
        /// </summary>
        /// <param name="vstr"></param>
        /// <returns></returns>
        public static string CleanStringForCSV(string vstr)
        {
            return vstr.Replace(",", "");
        }
        /// <summary>
        /// Replace invalid characters
        /// </summary>
        /// <param name="strFileName"></param>
        /// <param name="strReplaceCharacter"></param>
        /// <returns></returns>
        public static string ReplaceInvalidCharactersInFileName(string strFileName, string strReplaceCharacter)
        {
            try
            {
                string strReturn = Regex.Replace(strFileName, @"\r\n?|\n", string.Empty);
                strReturn = string.Join(strReplaceCharacter, strReturn.Split(Path.GetInvalidFileNameChars()));
                strReturn = strReturn.Replace(" ", strReplaceCharacter);
                return strReturn;
            }
            catch (Exception)
            {
                throw;
            }
        }

        public static string ParseFileName(string strFileName, List<KeyValuePair<string, string>> lstPlaceholder)
        {
            foreach (KeyValuePair<string, string> pair in lstPlaceholder)
            {
                strFileName = strFileName.Replace(pair.Key, pair.Value);
            }

            return strFileName;
        }

        /// <summary>
        /// Take a field name and convert it to a readable sentence for use in the import spreadsheet.
        /// </summary>
        /// <param name="strFieldName">The database name of the field in dot format, inc database and table name.</param>
        /// <returns></returns>
        public static string ConvertFieldNameToSentence(string strFieldName)
        {
            string FieldName_out = strFieldName.Substring(3);
            if (FieldName_out.StartsWith("enm")) { FieldName_out = FieldName_out.Substring(3); }
            if (FieldName_out.StartsWith("FKLU")) { FieldName_out = FieldName_out.Substring(4); }
            if (FieldName_out.StartsWith("PKLU")) { FieldName_out = FieldName_out.Substring(4); }
            if (FieldName_out.StartsWith("FK")) { FieldName_out = FieldName_out.Substring(2); }
            if (FieldName_out.StartsWith("PK")) { FieldName_out = FieldName_out.Substring(2); }
            FieldName_out = Regex.Replace(FieldName_out, "[a-z][A-Z]", m => m.Value[0] + " " + m.Value[1]);
            return FieldName_out;
        }

        /// <summary>
        /// Generate a random string of given length
        /// </summary>
        /// <param name="intStringLength">Length of desired string</param>
        /// <param name="blnUpperCaseOnly">True to convert to uppercase</param>
        /// <returns>Returns requested random string</returns>
        public static string GenerateRandomString(int intStringLength, bool blnUpperCaseOnly)
        {
            Random ran = new Random();
            StringBuilder sbString = new StringBuilder();
            char[] possibleChars = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789".ToCharArray();
            var strRandomString = string.Empty;
            for (int i = 0; i <= intStringLength - 1; i++)
            {
                sbString.Append(possibleChars[ran.Next(possibleChars.Length)]);
                strRandomString = sbString.ToString();
            }

            return blnUpperCaseOnly == true ? strRandomString.ToUpper() : strRandomString;
        }
    }
}
