/*
 * Static helpers for signing in to the portal and for the local record of portal submissions.
 * AuthenticateOnPortal reads stored credentials and logs in through clsWebApi; on a valid response
 * it replaces the caller's session with the returned one. CreatePortalTransaction refuses to start
 * while the latest transaction is pending; otherwise it records a new Pending one and returns its
 * key. When a web call breaks, HandleWebException and SetTransactionToFailed mark such a
 * transaction Failed.
 */
using System;
using System.Collections.Generic;
using BRASAVEL.Classes.WebAPI.Responses;
using BRASAVEL;
using Newtonsoft.Json;
using GalneRen.Portal.Enums;
using System.Net;

namespace CyteFen
{
    public class clsMain     
    {

        public static Boolean AuthenticateOnPortal(Int32 lngFKUser, ref List<clsBLLMessage> rlsMessage, ref clsUserSession robjUserSession)
        {

            string strAuthenticateURL = "User2/Login?blnClearActiveSessions=false";
            string strLogin = "";
            string strPassword = "";
            string strReturnedJSON = "";
            bool blnSuccessfulResponse = false;
            // This stays 0 throughout this method, so the failure handlers below find no
            // transaction to mark Failed.
            Int32 lngPKPortalTransaction = 0;
            string strUserSession = "";
            JsonSerializerSettings objSettings = new JsonSerializerSettings();

            clsPortalTransaction objPortalTransaction = new clsPortalTransaction();
            object objmsg = new object();
            clsAuthenticateResponse objAuthenicateResponse = new clsAuthenticateResponse();

            try
            {

                if(clsAccount.GetLoginForPortal(ref strLogin, ref strPassword, ref rlsMessage))
                {

                    // On success objmsg holds the raw response text, and robjUserSession is read
                    // below for its session token.
                    if (clsWebApi.SubmitAuthenticateToPortal(strAuthenticateURL, strLogin, strPassword, ref objmsg, ref robjUserSession, ref strUserSession,ref rlsMessage))
                    {

                        objAuthenicateResponse = JsonConvert.DeserializeObject<clsAuthenticateResponse>((String)objmsg, objSettings);

                        if (clsValidation.ValidateResponse((int)objAuthenicateResponse.objResult.enmStatus, objAuthenicateResponse.objResult.strMessage, ref rlsMessage))
                        {
                            // The deserialized session would otherwise lack the token already held
                            // by robjUserSession. It is copied across before that session replaces
                            // the caller's.
                            objAuthenicateResponse.objUserSession.strSessionToken = robjUserSession.strSessionToken;
                            robjUserSession = objAuthenicateResponse.objUserSession;
                            blnSuccessfulResponse = true;
                        }
                        else
                        {
                            // An invalid response keeps the caller's session object but overwrites
                            // both of its tokens with "No Session".
                            robjUserSession.strRefreshToken = "No Session";
                            robjUserSession.strSessionToken = "No Session";
                        }

                    }

                    }
                }
                
            catch (WebException WebEx)
            {
                blnSuccessfulResponse = false;
                // Only the exact "Unable to connect" message counts as handled; any other
                // WebException is rethrown.
                if (!HandleWebException(lngPKPortalTransaction, WebEx, ref rlsMessage))
                {
                    throw;
                }
            }
            catch (Exception)
            {
                SetTransactionToFailed(lngPKPortalTransaction, ref rlsMessage);
                throw;
            }

            return blnSuccessfulResponse;

        }

        public static Boolean CreatePortalTransaction(string strURI, Int32 lngFKUser, ref Int32 lngPKPortalTransaction, ref List<clsBLLMessage> rlsMessage)
        {


            Boolean blnSuccessfulResponse = false;
            BRASAVEL.clsPortalTransaction objPortalTransaction = new BRASAVEL.clsPortalTransaction();

            try
            {
                    // Only one transaction may be pending at a time. If the latest one still is,
                    // an error message is added and nothing is created.
                    if (objPortalTransaction.IsLatestPortalTransactionPending())
                    {
                        rlsMessage.Add(new BRASAVEL.clsBLLMessage("A portal submission is currently in progress or awaiting a response. Please ensure that this submission is complete before continuing.", BRASAVEL.clsEnum.enmMessageType.Error));
                        blnSuccessfulResponse = false;
                    }
                    else
                    {
                        TruncateUrlIfGreaterThanDbLimit(ref strURI);
                        blnSuccessfulResponse = objPortalTransaction.CreateNewTransactionInTalmevik("", strURI, "", "", lngFKUser, "", PortalSubmissionStatus.Pending, ref lngPKPortalTransaction, ref rlsMessage);
                }


            }
            catch (Exception)
            {
                throw;
            }

            return blnSuccessfulResponse;

        }
        public static void TruncateUrlIfGreaterThanDbLimit(ref string strURL)
        {
            // Strings over 100 characters are cut to their first 99. A 150-character URL becomes
            // 99 characters, while one of exactly 100 is kept whole.
            if (strURL.Length > 100)
            {
                strURL = strURL.Substring(0, 99);
            }
        }

        public static Boolean HandleWebException(Int32 lngPKPortalTransaction, WebException webex, ref List<clsBLLMessage> rlsMessage)
        {

            Boolean blnSuccessfulResponse = false;
            try
            {
                // The failed state is set before the message check, so it applies to every
                // WebException passed in.
                SetTransactionToFailed(lngPKPortalTransaction, ref rlsMessage);

                // The full message text must match exactly; any other text returns false, so the
                // caller rethrows.
                if (webex.Message == "Unable to connect to the remote server")
                {
                    blnSuccessfulResponse = true;
                    rlsMessage.Add(new BRASAVEL.clsBLLMessage("Web Error", webex.Source, "Unable to connect to CyteFen. The site is not responding.", BRASAVEL.clsEnum.enmMessageType.Error));
                }

            }
            catch (Exception)
            {
                throw;
            }

            return blnSuccessfulResponse;

        }

        public static Boolean SetTransactionToFailed(Int32 lngPKPortalTransaction, ref List<clsBLLMessage> rlsMessage)
        {
            BRASAVEL.clsPortalTransaction objPortalTransaction = new BRASAVEL.clsPortalTransaction();
            Boolean blnSuccessfulResponse = false;

            try
            {
                // Keys of 0 or below are skipped, as with the key AuthenticateOnPortal passes in.
                if (lngPKPortalTransaction > 0)
                {
                    objPortalTransaction.UpdateTransactionSubmissionStatus(PortalSubmissionStatus.Failed, lngPKPortalTransaction, ref rlsMessage);
                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnSuccessfulResponse;

        }

    }
}
