using System;
using System.Security.Cryptography;
using System.Text;

namespace GalneRen.Generic
{
    /// <summary>
    /// The encodings that the pension provider's Basic authentication and the portal's token
    /// headers carry ("username:password" in Base64), and the temporary passwords of new portal
    /// users.
    /// </summary>
    public class clsEncryption
    {
        private const string strPASSWORD_CHARACTERS = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnpqrstuvwxyz23456789";

        /// <summary>
        /// The UTF-8 bytes of the text in Base64.
        /// </summary>
        public static string Base64Encode(string vstrText)
        {
            return Convert.ToBase64String(Encoding.UTF8.GetBytes(vstrText));
        }

        /// <summary>
        /// "username:password" in Base64, the credentials of an HTTP Basic Authorization header.
        /// </summary>
        public static string EncodeUsernamePassword(string vstrUsername, string vstrPassword)
        {
            return Base64Encode(vstrUsername + ":" + vstrPassword);
        }

        /// <summary>
        /// Splits a Base64 "username:password" at its first colon.
        /// </summary>
        public static bool DecodeUsernamePassword(string vstrEncoded, ref string rstrUsername, ref string rstrPassword)
        {
            string strDecoded = Encoding.UTF8.GetString(Convert.FromBase64String(vstrEncoded));
            int intColon = strDecoded.IndexOf(':');

            if (intColon < 0)
            {
                return false;
            }

            rstrUsername = strDecoded.Substring(0, intColon);
            rstrPassword = strDecoded.Substring(intColon + 1);
            return true;
        }

        /// <summary>
        /// A random password of letters and digits of the given length.
        /// </summary>
        public static string GenerateSimplePasword(int vintLength)
        {
            byte[] bytRandom = new byte[vintLength];
            StringBuilder sbPassword = new StringBuilder(vintLength);

            using (RandomNumberGenerator objRandom = RandomNumberGenerator.Create())
            {
                objRandom.GetBytes(bytRandom);
            }

            foreach (byte bytValue in bytRandom)
            {
                sbPassword.Append(strPASSWORD_CHARACTERS[bytValue % strPASSWORD_CHARACTERS.Length]);
            }

            return sbPassword.ToString();
        }
    }
}
