/*
 * Adds authentication headers to a WebClient before a request, and reads the signed-in user's
 * object from the ASP.NET session. Each Add method appends headers to the client passed by
 * reference and returns true when it finishes; failures surface as rethrown exceptions.
 */
using System;
using System.Web;
using BRASAVEL.Classes.WebAPI.Responses;

namespace CyteFen
{
    public class clsSecurity
    {
        /// <summary>
        /// Sent as X-DEVELOPER-KEY by both AddAuthHeader and AddRefreshHeader.
        /// </summary>
        private const string strDEVELOPER_KEY = "YOUR_DEVELOPER_KEY";

        public bool AddBearerToken(string strToken, ref System.Net.WebClient robjClient)
        {
            bool blnPass = true;

            try
            {
                // An empty token adds no header; a null token throws on Length.
                if (strToken.Length > 0)
                {
                    robjClient.Headers.Add("Authorization", "Bearer " + strToken);
                }
            }
            catch (System.Exception error)
            {
                blnPass = false;

                throw error;
            }

            return blnPass;
        }

        public bool AddReferrer(ref System.Net.WebClient robjClient)
        {
            bool blnPass = true;

            try
            {
                robjClient.Headers.Add("Referrer", "TalmevikAPI");
            }
            catch (System.Exception error)
            {
                blnPass = false;

                throw error;
            }

            return blnPass;
        }

        public bool AddAuthHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref System.Net.WebClient robjClient)
        {
            bool blnPass = true;
            string strTemp = "";

            try
            {
                // The email and the password or refresh token are joined with a colon before
                // Base64 encoding, so "a@b" and "pw" encode the text "a@b:pw".
                strTemp = GalneRen.Generic.clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);

                robjClient.Headers.Add("X-AUTH", strTemp);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (System.Exception error)
            {
                blnPass = false;

                throw error;
            }

            return blnPass;
        }

        public bool AddRefreshHeader(string strRefreshToken, ref System.Net.WebClient robjClient)
        {
            bool blnPass = true;

            try
            {
                // WebHeaderCollection.Add appends to an existing header, so calling this and
                // AddAuthHeader on one client sends the developer key twice in a single header
                // value.
                robjClient.Headers.Add("X-TOKEN", strRefreshToken);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
             }
            catch (System.Exception error)
            {
                blnPass = false;

                throw error;
            }

            return blnPass;
        }

        public static clsUserSession GetUserSessionObject()
        { 
            clsUserSession objUserSession = new clsUserSession();

           try
            {
                // A missing key casts to null and is returned as null. A missing HttpContext or
                // session, or a stored object of another type, raises an exception that is also
                // turned into null.
                objUserSession = (clsUserSession)System.Web.HttpContext.Current.Session["USER_SESSION"];
            }
            catch(Exception)
            {
                return null;
            }

            return objUserSession;
        }
    }
}
