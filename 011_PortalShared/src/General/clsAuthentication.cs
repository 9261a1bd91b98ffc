/*
 * Logs a user in to and out of the portal web API through clsWebAPIHelper, and reports outcomes in
 * a caller-owned clsMessage list passed by ref. AuthenticateOnPortal sends the credentials to a
 * login endpoint, checks that the returned entity name is SUCCESS and hands back the session
 * token. DeAuthenticateOnPortal sends the refresh token of a clsUserSession to the logout endpoint
 * and records the server's result as a message. Both methods return false on failure and turn a
 * WebException into messages through clsWebAPIResponse. Any other exception is rethrown to the
 * caller.
 */
using Newtonsoft.Json;
using PortalShared.Messages;
using GalneRen.Generic;
using Enums = GalneRen.Generic.Enums;
using System;
using System.Collections.Generic;
using System.Web;

namespace PortalShared.General
{
    /// <summary>
    /// Has no fields, and each call builds its own helper objects, so an instance carries no state
    /// from one call to the next.
    /// </summary>
    internal class clsAuthentication
    {
        /// <summary>
        /// Authenticate a user on the portal
        /// </summary>
        /// <param name="vstrUsername">Username of user to authenticate</param>
        /// <param name="vstrPassword">Password of user to authenticate</param>
        /// <param name="rstrSessionToken">Session Token returned from authentication</param>
        /// <param name="rlsBLLMessage">BLL Message list</param>
        /// <param name="vblnLogOutExistingSession">Clear any existing session of the user before logging in</param>
        public bool AuthenticateOnPortal(string vstrUsername, string vstrPassword, ref string rstrSessionToken, ref List<clsMessage> rlsBLLMessage, bool vblnLogOutExistingSession = false)
        {
            // Starts as true and is cleared on every failure path, so the method returns true only
            // when the helper call succeeds and the entity name is SUCCESS; on every other path
            // rstrSessionToken is left as the caller passed it.
            bool blnAPIPassed = true;
            string strStatus = "";
            string strWebResponse = "";
            string strEntityName = "";
            string strAPIPath = "";

            clsUserSession objUserSession = new clsUserSession();
            clsWebAPIHelper objAPIHelper = new clsWebAPIHelper();
            Validation objValidation = new Validation();
            clsMessage objClsMessage = new clsMessage();

            JsonSerializerSettings objJsonSerializerSettings;
            object objRequestBody;
            clsAuthenticateResponse objAuthenticateResponse;

            // A null username or password throws on Trim inside this try, and the general catch
            // below rethrows it, so null credentials surface as an exception rather than as the
            // credentials message.
            try
            {
                // check that the credentials have been provided
                if (vstrUsername.Trim().Length > 0 && vstrPassword.Trim().Length > 0)
                {
                    // settings for deserializing the response data
                    objJsonSerializerSettings = new JsonSerializerSettings
                    {
                        NullValueHandling = NullValueHandling.Ignore,
                        MissingMemberHandling = MissingMemberHandling.Ignore
                    };

                    // do the request
                    objRequestBody = new object();

                    // The flag only picks the endpoint; the request, response parsing and success
                    // check are the same for both paths.
                    if (vblnLogOutExistingSession)
                    {
                        strAPIPath = "User/ClearUserSessionAndLogin";
                    }
                    else
                    {
                        strAPIPath = "User/Login";
                    }

                    // The helper returns the response JSON through objRequestBody, which is why
                    // that object is cast to string below, and it also sets strEntityName; when it
                    // returns false, this method adds no message of its own and relies on whatever
                    // the helper put into rlsBLLMessage.
                    if (objAPIHelper.GetLoginData("", strAPIPath, vstrUsername, vstrPassword, ref strStatus, ref strWebResponse, ref objRequestBody, ref strEntityName, ref rlsBLLMessage))
                    {
                        // deserialize the response data
                        objAuthenticateResponse = JsonConvert.DeserializeObject<clsAuthenticateResponse>((string)objRequestBody, objJsonSerializerSettings);

                        // check that the authentication was successful
                        if (strEntityName != "SUCCESS")
                        {
                            // The server's own result text goes into an Error message built from
                            // objResult.strEntity and objResult.strMessage.
                            blnAPIPassed = false;

                            // User not authenticated
                            rlsBLLMessage.Add(new clsMessage(objAuthenticateResponse.objResult.strEntity, "", objAuthenticateResponse.objResult.strMessage, Enums.MessageType.Error));
                        }
                        else // handle auth success
                        {
                            // Only the session token goes back to the caller; the deserialized
                            // clsUserSession stays local to this method.
                            objUserSession = objAuthenticateResponse.objUserSession;
                            rstrSessionToken = objUserSession.strSessionToken;
                        }
                    }
                    else
                    {
                        blnAPIPassed = false;
                    }
                }
                // no credentials provided so set message and fail
                else
                {
                    objClsMessage.MessageTitle = "Authentication Error";
                    objClsMessage.MessageDescription = "Portal credentials not found. Please ensure that they have been provided.";
                    objClsMessage.MessageType = Enums.MessageType.Error;
                    rlsBLLMessage.Add(objClsMessage);
                    blnAPIPassed = false;
                }
            }
            catch (System.Net.WebException e)
            {
                // Network and HTTP failures are turned into messages by WebExceptionHandler, and
                // the method returns false instead of throwing.
                blnAPIPassed = false;
                clsWebAPIResponse objWebResponse = new clsWebAPIResponse();
                objWebResponse.WebExceptionHandler(e, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                // Any other exception, including a JSON deserialization error, propagates to the
                // caller instead of becoming a message.
                blnAPIPassed = false;
                throw e;
            }

            return blnAPIPassed;
        }

        /// <summary>
        /// Log a user out of the portal
        /// </summary>
        /// <param name="vobjUserSession">Session of the user to log out</param>
        /// <param name="rlsBLLMessage">BLL Message list</param>
        internal bool DeAuthenticateOnPortal(clsUserSession vobjUserSession, ref List<clsMessage> rlsBLLMessage)
        {
            // Stays true when vobjUserSession is null, because the request is then skipped and no
            // message is added, so the method reports success.
            bool blnAPIPassed = true;
            string strWebResponse = "";
            string strEntityName = "";
            string strDataResult = "";
            string strPostData;

            clsDeAuthenticateRequest objDeAuthenticateRequest = new clsDeAuthenticateRequest();
            clsWebAPIHelper objAPIHelper = new clsWebAPIHelper();
            Validation objValidation = new Validation();
            clsMessage objClsMessage = new clsMessage();

            try
            {
                if (vobjUserSession != null)
                {
                    // do the request
                    strPostData = vobjUserSession.strRefreshToken;
                    // The refresh token is sent as the PUT body and the email address identifies
                    // the user. When the helper returns false, the method returns false, and
                    // the only trace is whatever the helper added to rlsBLLMessage.
                    if (objAPIHelper.PostObjectData(objDeAuthenticateRequest, "User/Logout", vobjUserSession.strEmailAddress, "PUT", ref strPostData, ref strWebResponse, ref strDataResult, ref strEntityName, ref rlsBLLMessage))
                    {
                        // deserialize the response data
                        clsDeAuthenticateResponse objDeAuthenticateResponse = Newtonsoft.Json.JsonConvert.DeserializeObject<clsDeAuthenticateResponse>(strDataResult);

                        // On SUCCESS an Information message titled SUCCESS is always added, but
                        // its description and location are filled in only when the response
                        // carries objResult.
                        if (strEntityName == "SUCCESS")
                        {
                            objClsMessage = new clsMessage();
                            objClsMessage.MessageTitle = strEntityName;

                            if (objDeAuthenticateResponse.objResult != null)
                            {
                                objClsMessage.MessageDescription = "User logged out";
                                objClsMessage.MessageLocation = objDeAuthenticateResponse.objResult.strEntity;  // ID of the session for which logout was requested
                            }
                            objClsMessage.MessageType = Enums.MessageType.Information;
                            rlsBLLMessage.Add(objClsMessage);
                        }
                        else
                        {
                            // Any other entity name makes the method return false. A message is
                            // added only when objResult is present, and it is marked Information
                            // rather than Error when that result's own strStatus is SUCCESS, so a
                            // false return can come with nothing but an informational message.
                            if (objDeAuthenticateResponse.objResult != null)
                            {
                                objClsMessage = new clsMessage();
                                objClsMessage.MessageTitle = "Logout Error";
                                objClsMessage.MessageDescription = objDeAuthenticateResponse.objResult.strMessage;
                                objClsMessage.MessageLocation = objDeAuthenticateResponse.objResult.strEntity;  // ID of the session for which logout was requested
                                if (objDeAuthenticateResponse.objResult.strStatus == "SUCCESS")
                                {
                                    objClsMessage.MessageType = Enums.MessageType.Information;
                                }
                                else
                                {
                                    objClsMessage.MessageType = Enums.MessageType.Error;
                                }

                                rlsBLLMessage.Add(objClsMessage);
                            }
                            blnAPIPassed = false;
                        }
                    }
                    else
                    {
                        // The helper call failed, so the method returns false and adds no message
                        // of its own.
                        blnAPIPassed = false;
                    }
                }
            }
            catch (System.Net.WebException e)
            {
                // As at login, a WebException becomes messages and a false return rather than an
                // exception.
                blnAPIPassed = false;
                clsWebAPIResponse objWebResponse = new clsWebAPIResponse();
                objWebResponse.WebExceptionHandler(e, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnAPIPassed = false;
                throw e;
            }

            return blnAPIPassed;
        }
    }
}
