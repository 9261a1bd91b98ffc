/*
 * Sends JSON requests to the portal web API through WebClient and records what was sent, what came
 * back and the API status. Each call builds a fresh client and adds a bearer token and a refresh
 * or login header through clsSecurity. It then serializes vData and either uploads it
 * (PostObjectData) or issues a GET (GetObjectData, GetLoginData). After a data call,
 * CheckStatusAndRefreshToken copies X-API-STATUS into rstrStatus and stores any refresh token the
 * server returned in X-TOKEN. Overloads without a clsUserSession take the bearer token from the
 * request cookie and write the new token into ASP.NET session state. Overloads with one read and
 * update that object instead.
 */
using System;
using System.Net;
using System.Text;
using System.Net.Http;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System.Collections.Generic;
using GalneRen.Generic;
using PortalShared;
using System.Web;

namespace PortalShared
{
    public class clsWebAPIHelper
    {
        const string strHost = "http://localhost:55038/";
        const string strHostVersion = "api/v0.2/";
        const string strApiUri = "http://localhost:55038/api/v0.2/";

        /// <summary>
        /// Returns false only on a WebException, which clsWebAPIResponse turns into messages in
        /// rlsBLLMessage instead of throwing; other exceptions propagate. On failure,
        /// rstrDataReceived and rstrStatus keep the values the caller passed in. vstrRefreshToken
        /// is not reassigned here, because a refreshed token goes to session state.
        /// </summary>
        public bool PostObjectData(object vData, string strURI, string vstrUsername, string vstrHttpMethod, ref string vstrRefreshToken, ref string rstrDataSent, ref string rstrDataReceived, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            bool blnNoErrors = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();
            try
            {
                WebClient client = new WebClient();
                // Headers must be set before UploadString, which sends them with the request.
                client.Headers[HttpRequestHeader.ContentType] = "application/json";
                objSecurity.AddBearerToken(ref client);
                // X-TOKEN carries the encoded "username:refreshToken" alongside any bearer token
                // taken from the cookie.
                objSecurity.AddRefreshHeader(vstrUsername, vstrRefreshToken, ref client);

                string strJsonData = JsonConvert.SerializeObject(vData);
                rstrDataSent = strJsonData;
                // UploadString sends the JSON body with the given verb, such as "POST" or "PUT",
                // to strApiUri + strURI, and throws WebException for non-success HTTP statuses.
                string strJsonResult = client.UploadString(strApiUri + strURI, vstrHttpMethod, strJsonData);
                rstrDataReceived = strJsonResult;
                // Runs only after the upload succeeds, and its bool result is not used.
                this.CheckStatusAndRefreshToken(client, ref rstrStatus);
            }
            catch (WebException WexcSpecific)
            {
                blnNoErrors = false;
                clsWebAPIResponse objWebResponse = new clsWebAPIResponse();
                // The handler turns the HTTP status code and description into an error message
                // instead of rethrowing.
                objWebResponse.WebExceptionHandler(WexcSpecific, ref rlsBLLMessage);
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Same flow as the first PostObjectData, but the tokens come from objUserSession and a
        /// returned X-TOKEN updates that object rather than ASP.NET session. objUserSession must
        /// not be null, and a null session token throws in AddBearerToken.
        /// </summary>
        public bool PostObjectData(object vData, string strURI, string vstrUsername, string vstrHttpMethod, PortalShared.Messages.clsUserSession objUserSession, ref string rstrDataSent, ref string rstrDataReceived, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            bool blnNoErrors = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();
            try
            {
                WebClient client = new WebClient();
                client.Headers[HttpRequestHeader.ContentType] = "application/json";
                objSecurity.AddBearerToken(objUserSession.strSessionToken, ref client);
                objSecurity.AddRefreshHeader(vstrUsername, objUserSession.strRefreshToken, ref client);

                string strJsonData = JsonConvert.SerializeObject(vData);
                rstrDataSent = strJsonData;
                string strJsonResult = client.UploadString(strApiUri + strURI, vstrHttpMethod, strJsonData);
                rstrDataReceived = strJsonResult;
                this.CheckStatusAndRefreshToken(client, ref rstrStatus, objUserSession);
            }
            catch (WebException WexcSpecific)
            {
                blnNoErrors = false;
                clsWebAPIResponse objWebResponse = new clsWebAPIResponse();
                objWebResponse.WebExceptionHandler(WexcSpecific, ref rlsBLLMessage);
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Unlike the Post methods, a WebException is rethrown rather than turned into messages, so
        /// rlsBLLMessage is never filled and false is never returned; callers must catch.
        /// </summary>
        public bool GetObjectData(object vData, string strURI, string vstrUsername, string vstrRefreshToken, ref string rstrDataSent, ref string rstrDataReceived, ref object robjResponse, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            bool blnNoErrors = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();
            try
            {
                WebClient client = new WebClient();
                client.Headers[HttpRequestHeader.ContentType] = "application/json";
                objSecurity.AddBearerToken(ref client);
                objSecurity.AddRefreshHeader(vstrUsername, vstrRefreshToken, ref client);

                // vData is serialized and recorded in rstrDataSent, but DownloadString issues a
                // GET and sends no body.
                string strJsonData = JsonConvert.SerializeObject(vData);
                rstrDataSent = strJsonData;
                // Set before DownloadString so the response body is decoded as UTF-8.
                client.Encoding = Encoding.UTF8;
                robjResponse = client.DownloadString(strApiUri + strURI);
                // robjResponse holds the string DownloadString returned, so this cast succeeds.
                rstrDataReceived = (string)robjResponse;
                this.CheckStatusAndRefreshToken(client, ref rstrStatus);
            }
            catch (WebException WexcSpecific)
            {
                blnNoErrors = false;
                throw WexcSpecific;
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Session-object variant of GetObjectData with the same rethrow behaviour; a returned
        /// X-TOKEN is written back into objUserSession.
        /// </summary>
        public bool GetObjectData(object vData, string strURI, string vstrUsername, PortalShared.Messages.clsUserSession objUserSession, ref string rstrDataSent, ref string rstrDataReceived, ref object robjResponse, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            bool blnNoErrors = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();
            try
            {
                WebClient client = new WebClient();
                client.Headers[HttpRequestHeader.ContentType] = "application/json";
                objSecurity.AddBearerToken(objUserSession.strSessionToken, ref client);
                objSecurity.AddRefreshHeader(vstrUsername, objUserSession.strRefreshToken, ref client);

                string strJsonData = JsonConvert.SerializeObject(vData);
                rstrDataSent = strJsonData;
                client.Encoding = Encoding.UTF8;
                robjResponse = client.DownloadString(strApiUri + strURI);
                rstrDataReceived = (string)robjResponse;
                this.CheckStatusAndRefreshToken(client, ref rstrStatus, objUserSession);
            }
            catch (WebException WexcSpecific)
            {
                blnNoErrors = false;
                throw WexcSpecific;
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Without X-API-STATUS the status becomes "FAILED" even though the HTTP call succeeded. A
        /// new token is looked for only when the status header is present.
        /// </summary>
        private bool CheckStatusAndRefreshToken(WebClient client, ref string rstrStatus)
        {
            bool blnNoErrors = true;
            try
            {
                if (client.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = client.ResponseHeaders["X-API-STATUS"].ToString();

                    if (client.ResponseHeaders["X-TOKEN"] != null)
                    {
                        RegenerateLocalRefreshToken(client);
                    }
                }
                else
                {
                    rstrStatus = "FAILED";
                }
            }
            catch (System.Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Same checks as the overload above, but a returned token updates vobjUserSession instead
        /// of ASP.NET session state.
        /// </summary>
        private bool CheckStatusAndRefreshToken(WebClient client, ref string rstrStatus, PortalShared.Messages.clsUserSession vobjUserSession)
        {
            bool blnNoErrors = true;
            try
            {
                if (client.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = client.ResponseHeaders["X-API-STATUS"].ToString();

                    if (client.ResponseHeaders["X-TOKEN"] != null)
                    {
                        RegenerateLocalRefreshToken(client, vobjUserSession);
                    }
                }
                else
                {
                    rstrStatus = "FAILED";
                }
            }
            catch (System.Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Loads the object from "USER_SESSION", replaces its refresh token with the token part of
        /// the decoded X-TOKEN value, and stores it back. If no session object exists, the
        /// assignment throws, and the exception reaches the caller of PostObjectData or
        /// GetObjectData.
        /// </summary>
        private bool RegenerateLocalRefreshToken(WebClient client)
        {
            bool blnNoErrors = true;
            string strRegenToken = "";
            string strDecodedUsername = "";
            string strDecodedToken = "";

            try
            {
                PortalShared.Messages.clsUserSession objUserSession = clsSecurity.GetUserSessionObject();
                strRegenToken = client.ResponseHeaders["X-TOKEN"].ToString();
                // The header is split into a username and a token, and only the token is kept.
                GalneRen.Generic.clsEncryption.DecodeUsernamePassword(strRegenToken, ref strDecodedUsername, ref strDecodedToken);

                objUserSession.strRefreshToken = strDecodedToken;
                System.Web.HttpContext.Current.Session["USER_SESSION"] = objUserSession;
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Updates only the passed object, so any persisting is left to the caller; a null
        /// vobjUserSession throws.
        /// </summary>
        private bool RegenerateLocalRefreshToken(WebClient client, PortalShared.Messages.clsUserSession vobjUserSession)
        {
            bool blnNoErrors = true;
            string strRegenToken = "";
            string strDecodedUsername = "";
            string strDecodedToken = "";

            try
            {
                strRegenToken = client.ResponseHeaders["X-TOKEN"].ToString();
                GalneRen.Generic.clsEncryption.DecodeUsernamePassword(strRegenToken, ref strDecodedUsername, ref strDecodedToken);
                vobjUserSession.strRefreshToken = strDecodedToken;
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

        /// <summary>
        /// Login call that sends X-AUTH, the encoded "username:password", plus any cookie bearer
        /// token, as a GET. It reads X-API-STATUS directly, never processes X-TOKEN, and rethrows a
        /// WebException like GetObjectData does.
        /// </summary>
        public bool GetLoginData(object vData, string strURI, string vstrUsername, string vstrPassword, ref string rstrDataSent, ref string rstrDataReceived, ref object robjResponse, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            bool blnNoErrors = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();
            try
            {
                WebClient client = new WebClient();
                client.Headers[HttpRequestHeader.ContentType] = "application/json";
                objSecurity.AddBearerToken(ref client);
                objSecurity.AddAuthHeader(vstrUsername, vstrPassword, ref client);

                string strJsonData = JsonConvert.SerializeObject(vData);
                rstrDataSent = strJsonData;
                client.Encoding = Encoding.UTF8;
                robjResponse = client.DownloadString(strApiUri + strURI);
                rstrDataReceived = (string)robjResponse;
                if (client.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = client.ResponseHeaders["X-API-STATUS"].ToString();
                }
                else
                {
                    rstrStatus = "FAILED";
                }
            }
            catch (WebException WexcSpecific)
            {
                blnNoErrors = false;
                throw WexcSpecific;
            }
            catch (Exception exc)
            {
                blnNoErrors = false;
                throw exc;
            }
            return blnNoErrors;
        }

    }
}
