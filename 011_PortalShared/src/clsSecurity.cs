/*
 * Adds authentication headers to outgoing WebClient requests and moves the user's token and
 * session object between ASP.NET state and callers. AddBearerToken either reads the token from the
 * incoming request's "SessionToken" cookie or takes it as an argument. AddAuthHeader and
 * AddRefreshHeader encode "email:secret" into X-AUTH or X-TOKEN, each adding the developer key
 * header. AddSessionTokenToCookie writes the cookie that the cookie-based AddBearerToken reads on
 * later requests.
 */
using System;
using System.Net;
using PortalShared.Messages;
using GalneRen.Generic;
using System.Web;

namespace PortalShared
{
    public class clsSecurity
    {
        private const string strDEVELOPER_KEY = "YOUR_DEVELOPER_KEY";

        /// <summary>
        /// Each nested check guards a step that can be missing outside a web request or without the
        /// cookie; if any check fails, no header is added and true is still returned.
        /// </summary>
        public bool AddBearerToken(ref WebClient robjClient)
        {
            bool blnNoErrors = true;
            try
            {
                if (System.Web.HttpContext.Current != null)
                {
                    if (System.Web.HttpContext.Current.Request != null && System.Web.HttpContext.Current.Request.Cookies.Count > 0)
                    {
                        if (System.Web.HttpContext.Current.Request.Cookies["SessionToken"] != null)
                        {
                            if (!string.IsNullOrEmpty(System.Web.HttpContext.Current.Request.Cookies["SessionToken"].Value))
                            {
                                robjClient.Headers.Add("Authorization", "Bearer " + System.Web.HttpContext.Current.Request.Cookies["SessionToken"].Value);
                            }
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        public bool AddBearerToken(string strToken, ref WebClient robjClient)
        {
            bool blnNoErrors = true;
            try
            {
                // A zero-length token adds no header and still returns true, while a null token
                // throws on Length.
                if (strToken.Length > 0)
                {
                    robjClient.Headers.Add("Authorization", "Bearer " + strToken);
                }
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        public bool AddAuthHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref WebClient robjClient)
        {
            bool blnNoErrors = true;
            string strCipher = "";

            try
            {
                strCipher = GalneRen.Generic.clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);
                robjClient.Headers.Add("X-AUTH", strCipher);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        public bool AddRefreshHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref WebClient robjClient)
        {
            bool blnNoErrors = true;
            string strCipher = "";

            try
            {
                strCipher = GalneRen.Generic.clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);
                // Uses the same encoding as AddAuthHeader but under X-TOKEN; the helper's data
                // calls send this header, while GetLoginData sends X-AUTH.
                robjClient.Headers.Add("X-TOKEN", strCipher);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        public static clsUserSession GetUserSessionObject()
        {
            clsUserSession objUserSession = new clsUserSession();

            try
            {
                // The cast yields null when the slot is empty. Any exception, such as a missing
                // HttpContext or session or a stored object of another type, is swallowed and null
                // is returned, so callers must check for null.
                objUserSession = (clsUserSession)System.Web.HttpContext.Current.Session["USER_SESSION"];
            }
            catch (System.Exception)
            {
                return null;
            }
            return objUserSession;
        }

        public static void AddSessionTokenToCookie(string strToken)
        {
            // Create a new HttpCookie
            HttpCookie cookie = new HttpCookie("LastVisit", System.DateTime.Now.ToString());
            // Hide this cookie from client-side scripts
            cookie.HttpOnly = true;
            // The name and value given to the constructor are overwritten here, so the cookie goes
            // out as SessionToken=<token>, the name AddBearerToken reads. No expiry is set.
            cookie.Name = "SessionToken";
            cookie.Value = strToken;

            // Issue a command to the user's browser to save this cookie
            System.Web.HttpContext.Current.Response.AppendCookie(cookie);
        }
    }
}
