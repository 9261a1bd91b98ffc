/*
 * Carries requests between this library and the payroll portal's REST API using WebClient. The
 * public entry points authenticate the user through clsMain and open a portal transaction record.
 * They then send or fetch JSON through the internal transport methods and write the sent data,
 * received data and final status back to that record with UpdateTransactionInTalmevik. Each
 * transport call attaches the session's bearer and refresh tokens as headers, and after the
 * response ReturnStatusAndTokens reads the X-API-STATUS header and any new tokens. Base addresses
 * for the data and authentication APIs are chosen from the PortalEndpoint setting in an ini file
 * beside the assembly.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Net;
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Responses;
using Newtonsoft.Json;
using GalneRen;
using GalneRen.WebResponse;
using System.Reflection;

namespace CyteFen
{
  public class clsWebApi
  {
    #region Data retrieval methods
    // ************************************************************************************************
    // USER LOGIN AND AUTHENTICATION
    // ************************************************************************************************
    public static bool ReturnObjectFromPortal(ref string strDataReceived, int lngFKUser, string strURI,
      GalneRen.WebResponse.Enums.Action vstrHTTP,
      ref List<clsBLLMessage> lsMessage)
    {
      // Fetches data with GET. It authenticates, creates a transaction record whose id comes back
      // in lngFKPortalTransactionHistory, downloads into strDataReceived and logs the exchange.
      // Returns true only when the portal status is exactly SUCCESS; a failed authentication or
      // record creation returns false without sending a request.
      string strLogin = "";
      string strKey = "";
      clsUserSession objUserSession = new clsUserSession();
      bool blnResult = false;
      int lngFKPortalTransactionHistory = 0;
      clsPortalTransaction objPortalTransaction = new clsPortalTransaction();
      string strPortalSubmissionStatus = "";

      try
      {
        if (clsMain.AuthenticateOnPortal(lngFKUser, ref lsMessage, ref objUserSession) == true)
        {
          BRASAVEL.clsAccount.GetLoginForPortal(ref strLogin, ref strKey, ref lsMessage);

          if (clsMain.CreatePortalTransaction(strURI, lngFKUser, ref lngFKPortalTransactionHistory, ref lsMessage) == true)
          {            
            blnResult = RetrieveFromPortal(
                            strURI: strURI,
                            vstrHttpMethod: GalneRen.WebResponse.Enums.Action.GET.ToString(),
                            objUserSession: objUserSession,
                            rstrDataReceived: ref strDataReceived,
                            strPortalSubmissionStatus: ref strPortalSubmissionStatus);

            // The status string is turned into the PortalSubmissionStatus enum value stored with
            // the transaction.
            var intPortalSubmissionStatus = GalneRen.Portal.EnumConversion.clsEnumConversion.GetPortalSubmissionStatusFromWebResponseStatusConstant(strPortalSubmissionStatus);

            // Shortening happens after the request, so only the logged URI is cut to the database
            // limit; strURI itself is changed in place.
            clsMain.TruncateUrlIfGreaterThanDbLimit(ref strURI);

            objPortalTransaction.UpdateTransactionInTalmevik(
                         strSessionToken: objUserSession.strSessionToken,
                         strURI: strURI,
                         strDataReceived: strDataReceived,
                         strDataSent: "",
                         lngFKUser: lngFKUser,
                         strRefeshToken: objUserSession.strRefreshToken,
                         lngenmPortalSubmissionStatus: (GalneRen.Portal.Enums.PortalSubmissionStatus)intPortalSubmissionStatus,
                         lngPKPortalTransaction: lngFKPortalTransactionHistory,
                         rlsMessage: ref lsMessage);

            if (strPortalSubmissionStatus != "SUCCESS")
            {
              blnResult = false;
            } // If strPortalSubmissionStatus
          } // If CreatePortalTransaction    
        } // If AuthenticateOnPortal
      }
      catch (System.Net.WebException webEx)
      {
        // If the failure came before the record was created, the id passed here is still 0. HTTP
        // errors become a message and a false result instead of being thrown, while any other
        // exception marks the record failed and propagates.
        clsMain.SetTransactionToFailed(lngFKPortalTransactionHistory, ref lsMessage);

        lsMessage.Add(new clsBLLMessage("Error", "", webEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        blnResult = false;
      }
      catch (System.Exception ex)
      {
        clsMain.SetTransactionToFailed(lngFKPortalTransactionHistory, ref lsMessage);

        throw;
      } // Try Catch

      return blnResult;
    } // public static bool ReturnObjectFromPortal

    // ************************************************************************************************
    // USER LOGIN AND AUTHENTICATION
    // ************************************************************************************************     
    public static bool SubmitObjectToPortal(object vobj, int vlngFKUser, string vstrURI,
      GalneRen.WebResponse.Enums.Action vstrHTTP,
      ref string strDataReceived,
      ref string strPortalSubmissionStatus,
      ref List<clsBLLMessage> rlsMessage)
    {
      // Sends vobj as JSON using the verb in vstrHTTP. The steps run in a fixed order: read the
      // portal login, authenticate, create the transaction record, serialise, send, then log. If
      // any of the first three returns false, nothing is sent and false is returned. The return
      // value only shows that the reply carried an X-API-STATUS header, so callers read
      // strPortalSubmissionStatus to learn whether the portal accepted the data.
      bool blnResult = false;
      string strLogin = "";
      string strKey = "";
      string strJSON = "";
      clsUserSession objUserSession = new clsUserSession();
      int lngFKPortalTransactionHistory = 0;
      clsPortalTransaction objPortalTransaction = new clsPortalTransaction();

      try
      {
        if (BRASAVEL.clsAccount.GetLoginForPortal(ref strLogin, ref strKey, ref rlsMessage) == true)
        {
          if (clsMain.AuthenticateOnPortal(vlngFKUser, ref rlsMessage, ref objUserSession) == true)
          {            
            if (clsMain.CreatePortalTransaction(vstrURI, vlngFKUser, ref lngFKPortalTransactionHistory, ref rlsMessage) == true)
            {
              strJSON = SerialiseObjectToJSON(vobj);
           
              // WebClient throws WebException for error HTTP responses, which skips the
              // transaction update below and lands in the catch.
              blnResult = SubmitJSONToPortal(
                              strJSON: strJSON,
                              strURI: vstrURI,
                              vstrUsername: strLogin,
                              vstrHttpMethod: vstrHTTP.ToString(),
                              objUserSession: objUserSession,
                              rstrDataReceived: ref strDataReceived,
                              strPortalSubmissionStatus: ref strPortalSubmissionStatus);
              
              var intPortalSubmissionStatus = GalneRen.Portal.EnumConversion.clsEnumConversion.GetPortalSubmissionStatusFromWebResponseStatusConstant(strPortalSubmissionStatus);
                                          
              objPortalTransaction.UpdateTransactionInTalmevik(
                   strSessionToken: objUserSession.strSessionToken,
                   strURI: vstrURI,
                   strDataReceived: strDataReceived,
                   strDataSent: strJSON,
                   lngFKUser: vlngFKUser,
                   strRefeshToken: objUserSession.strRefreshToken,
                   lngenmPortalSubmissionStatus: (GalneRen.Portal.Enums.PortalSubmissionStatus)intPortalSubmissionStatus,
                   lngPKPortalTransaction: lngFKPortalTransactionHistory,
                   rlsMessage: ref rlsMessage);
            } // If CreatePortalTransaction
          } // if AuthenticateOnPortal
        } // If GetLoginForPortal  
      }
      catch (System.Net.WebException webEx)
      {
        clsMain.SetTransactionToFailed(lngFKPortalTransactionHistory, ref rlsMessage);

        // When the server sent a body with its error, that body becomes the message detail and the
        // exception text its title. With no response, such as a connection failure, the exception
        // text alone is used.
        if (webEx.Response != null)
        {          
          string result = new StreamReader(webEx.Response.GetResponseStream()).ReadToEnd();                    
          rlsMessage.Add(new clsBLLMessage(webEx.Message, "", result.ToString(), BRASAVEL.clsEnum.enmMessageType.Error));          
        }
        else
        {
          rlsMessage.Add(new clsBLLMessage("Error", "", webEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        }
        
        blnResult = false;
      }
      catch (System.Exception ex)
      {
        clsMain.SetTransactionToFailed(lngFKPortalTransactionHistory, ref rlsMessage);

        throw;
      } // Try Catch
      
      return blnResult;
    } // public static bool SubmitObjectToPortal

    /// <summary>
    /// Serialises with Newtonsoft's default settings; a null object becomes the text null.
    /// </summary>
    private static string SerialiseObjectToJSON(object vobj)
    {
      string strResult = "";

      try
      {
        strResult = JsonConvert.SerializeObject(vobj);
      }
      catch (System.Exception ex)
      {
        throw;
      } // Try Catch

      return strResult;
    } // private static string SerialiseObjectToJSON(object vobj)
    #endregion

    #region Forward request to portal methods
    // ************************************************************************************************
    // USER LOGIN AND AUTHENTICATION
    // ************************************************************************************************
    internal static bool RetrieveFromPortal(string strURI,
      string vstrHttpMethod,
      clsUserSession objUserSession,
      ref string rstrDataReceived,
      ref string strPortalSubmissionStatus)
    {
      // Downloads strURI with the session tokens attached as headers. Any WebException from the
      // download propagates to the caller, and the body is only handed back after the status and
      // tokens have been read.
      bool blnResult = true;
      clsBLLMessage objError = new clsBLLMessage();
      clsSecurity objSecure = new clsSecurity();

      WebClient client = new WebClient();
      client.Encoding = Encoding.UTF8;
      client.Headers[HttpRequestHeader.ContentType] = "application/json";
      objSecure.AddBearerToken(objUserSession.strSessionToken, ref client);
      objSecure.AddRefreshHeader(objUserSession.strRefreshToken, ref client);

      string strData = "";

      strData = client.DownloadString(strURI);

      blnResult = ReturnStatusAndTokens(client, ref strPortalSubmissionStatus, ref objUserSession);

      rstrDataReceived = strData;

      return blnResult;
    } // internal static bool RetrieveFromPortal

    internal static bool SubmitJSONToPortal(string strJSON, string strURI, string vstrUsername, string vstrHttpMethod, clsUserSession objUserSession, ref string rstrDataReceived, ref string strPortalSubmissionStatus)
      {
        // Sends strJSON to strURI with the given HTTP verb and the session tokens as headers,
        // returning the body in rstrDataReceived. The result is the answer from
        // ReturnStatusAndTokens, so a reply without X-API-STATUS yields false and status FAILED
        // even when the HTTP call itself succeeded.
        bool blnResult = true;
        clsBLLMessage objError = new clsBLLMessage();
        clsSecurity objSecure = new clsSecurity();


      WebClient client = new WebClient();
      client.Encoding = Encoding.UTF8;
      client.Headers[HttpRequestHeader.ContentType] = "application/json";
      objSecure.AddBearerToken(objUserSession.strSessionToken, ref client);
      objSecure.AddRefreshHeader(objUserSession.strRefreshToken, ref client);

      string strData = "";

      strData = client.UploadString(strURI, vstrHttpMethod, strJSON);

      rstrDataReceived = strData;

      blnResult = ReturnStatusAndTokens(client, ref strPortalSubmissionStatus, ref objUserSession);

      return blnResult;
    } // internal static bool SubmitJSONToPortal

    internal static bool ReturnStatusAndTokens(WebClient client, ref string strPortalSubmissionStatus, ref clsUserSession objUserSession)
    {
      // Reads the portal status from the X-API-STATUS response header. When the header is present,
      // the status is copied out and the session and refresh tokens are replaced from the
      // access_token and X-TOKEN headers through clsWeb.ReturnResponseHeaderValue, which is also
      // given the current token; the method then returns true. When it is absent, the status is
      // set to FAILED, the tokens are left as they were and false is returned.
      bool blnResult = false;

      try
      {
        if (client.ResponseHeaders["X-API-STATUS"] != null)
        {
          strPortalSubmissionStatus = client.ResponseHeaders["X-API-STATUS"].ToString();
          objUserSession.strSessionToken = clsWeb.ReturnResponseHeaderValue(client, "access_token", objUserSession.strSessionToken);
          objUserSession.strRefreshToken = clsWeb.ReturnResponseHeaderValue(client, "X-TOKEN", objUserSession.strRefreshToken);
          blnResult = true;
        }
        else
        {
          strPortalSubmissionStatus = "FAILED";
        }
      }
      catch (System.Exception ex)
      {
        throw;
      } // Try Catch

      return blnResult;
    } // internal static bool ReturnStatusAndTokens
    #endregion

    #region Authentication service handling
    internal static bool SubmitAuthenticateToPortal(string strURI, string vstrUsername, string vstrPassword, ref object robjResponse, ref clsUserSession objUserSession, ref string strPortalSubmissionStatus, ref List<clsBLLMessage> rlsBLLMessage)
    {
      // Calls the authentication API at GetAuthAPIURI plus strURI with credentials in an auth
      // header and stores the raw reply text in robjResponse. Tokens and status are only taken
      // from the response when its X-API-STATUS is SUCCESS. A WebException becomes an error
      // message and false, while a missing status header makes GetApiStatus throw, which sets
      // false and rethrows.
      bool blnResult = true;
      clsBLLMessage objError = new clsBLLMessage();

      clsSecurity objSecure = new clsSecurity();

      try
      {
        var settings = new JsonSerializerSettings
        {
          NullValueHandling = NullValueHandling.Ignore,
          MissingMemberHandling = MissingMemberHandling.Ignore
        };

        WebClient client = new WebClient();
        client.Encoding = Encoding.UTF8;
        client.Headers[HttpRequestHeader.ContentType] = "application/json";

        objSecure.AddAuthHeader(vstrUsername, vstrPassword, ref client);

        client.Encoding = Encoding.UTF8;

        robjResponse = client.DownloadString(clsWebApi.GetAuthAPIURI() + strURI);

        string strApiStatus = GetApiStatus(client);

        if (strApiStatus == "SUCCESS")
        {
          blnResult = ReturnStatusAndTokens(client, ref strPortalSubmissionStatus, ref objUserSession);
        }

      }
      catch (System.Net.WebException webEx)
      {
        rlsBLLMessage.Add(new clsBLLMessage("Error", "", webEx.Message, BRASAVEL.clsEnum.enmMessageType.Error));
        blnResult = false;
      }
      catch (System.Exception ex)
      {
        blnResult = false;
        throw;
      } // Try Catch
      
      return blnResult;
    } // internal static bool SubmitAuthenticateToPortal
    private static string GetApiStatus(WebClient client)
    {
      // Returns the X-API-STATUS header and throws NullReferenceException when it is absent or
      // empty, so callers never receive an empty status.
      string strResult = "";

      if (client.ResponseHeaders["X-API-STATUS"] == null)
      {
        throw new System.NullReferenceException("API status is null.");
      } // If

      strResult = client.ResponseHeaders["X-API-STATUS"].ToString();

      if (string.IsNullOrEmpty(strResult))
      {
        throw new System.NullReferenceException("API status is null.");
      } // If

      return strResult;
    } // private static string GetApiStatus(WebClient client)

    private static void HandleAuthenticationResponse(string strResponse, ref List<clsBLLMessage> rlsBLLMessage)
    {
      // Adds one message titled Authentication carrying the portal's text, typed Error when the
      // result status is Failed and Information otherwise. Empty input throws before any
      // deserialising.
      if (string.IsNullOrEmpty(strResponse))
      {
        throw new System.ArgumentNullException("Response string is null.");
      }

      BRASAVEL.Classes.WebAPI.Responses.clsResult objResult = new BRASAVEL.Classes.WebAPI.Responses.clsResult();
      BRASAVEL.Classes.WebAPI.Responses.clsAuthenticateResponse objResponse = DeserialiseAuthenticationResponse(strResponse);
      objResult = objResponse.objResult;

      clsEnum.enmMessageType enmMessageType = new clsEnum.enmMessageType();
      enmMessageType = clsEnum.enmMessageType.Information;

      if (objResult.enmStatus == GalneRen.Portal.Enums.RecordStatus.Failed)
      {
        enmMessageType = clsEnum.enmMessageType.Error;
      }

      rlsBLLMessage.Add(new clsBLLMessage("Authentication", "", objResult.strMessage, enmMessageType));
    } // private static void HandleAuthenticationResponse(string strResponse, ref List<clsBLLMessage> rlsBLLMessage)

    private static BRASAVEL.Classes.WebAPI.Responses.clsAuthenticateResponse DeserialiseAuthenticationResponse(string strResponse)
    {
      // Deserialises while ignoring null values and unknown members, so extra fields in the reply
      // do not cause a failure. Throws on empty input and when the JSON yields null, for example
      // the literal null.
      if (String.IsNullOrEmpty(strResponse))
      {
        throw new System.ArgumentNullException("Response string is null.");
      }

      var settings = new JsonSerializerSettings
      {
        NullValueHandling = NullValueHandling.Ignore,
        MissingMemberHandling = MissingMemberHandling.Ignore
      };

      BRASAVEL.Classes.WebAPI.Responses.clsAuthenticateResponse objResponse = JsonConvert.DeserializeObject<BRASAVEL.Classes.WebAPI.Responses.clsAuthenticateResponse>(strResponse, settings);
      if (objResponse == null)
      {
        throw new System.NullReferenceException("Authenticate response is null.");
      }

      return objResponse;
    } // private static clsAuthenticateResponse DeserialiseAuthenticationResponse(string strResponse)
    #endregion

    #region Configuration Methods    
    internal static string GetAPIURI()
    {
      // Builds the data API base from the PortalEndpoint key in the Database section of
      // DataFiles\Payroll.ini in the assembly's folder. The match ignores case: Development
      // selects the local host, Testing and Staging their own hosts, and any other value or a null
      // setting selects the live host, each followed by the versioned api path. Example: a setting
      // of staging gives the staging host plus api/v0.2/.
      string strResult = "";

      string strConnectionString = "";
      string strPortalReferenceNo = "";
      string strApiPath = Assembly.GetExecutingAssembly().Location;
      strApiPath = System.IO.Path.GetDirectoryName(strApiPath) + "\\DataFiles\\Payroll.ini";

      IniParser objIniParser = new IniParser(strApiPath);

      strPortalReferenceNo = objIniParser.GetSetting("Database", "PortalEndpoint");
      string strLiveApiURI = "https://api.payroll-portal.example/"; 
      string strLiveApiPublicKey = "api/v0.2/";

      string strStagingApiURI = "https://staging-api.payroll-portal.example/";
      string strStagingApiPublicKey = "api/v0.2/";

      string strTestingApiURI = "http://testing-api.payroll-portal.example/";
      string strTestingPublicKey = "api/v0.2/";


      string strDevApiURI = "http://localhost:55038/";
      string strDevApiPublicKey = "api/v0.2/";

      try
      {
        if (strPortalReferenceNo != null)
        {
          if (strPortalReferenceNo.ToUpper() == "Development".ToUpper())
          {
            strResult = strDevApiURI + strDevApiPublicKey;
          }
          else if (strPortalReferenceNo.ToUpper() == "Testing".ToUpper())
          {            
            strResult = strTestingApiURI + strTestingPublicKey;
          }
          else if (strPortalReferenceNo.ToUpper() == "Staging".ToUpper())
          {
            strResult = strStagingApiURI + strStagingApiPublicKey;
          }
          else
          {
            strResult = strLiveApiURI + strLiveApiPublicKey;
          }
        }
        else
        {
          strResult = strLiveApiURI + strLiveApiPublicKey;
        }
      }
      catch (System.Exception ex)
      {
        throw;
      } // Try Catch

      return strResult;
    } // internal static string GetAPIURI() 

    internal static string GetAuthAPIURI()
    {
      // Chooses the authentication API base by the same PortalEndpoint rules as GetAPIURI, but
      // with the auth hosts and a plain api/ path, so both bases follow the same ini setting.
      string strResult = "";

      string strConnectionString = "";
      string strPortalReferenceNo = "";
      string strApiPath = Assembly.GetExecutingAssembly().Location;
      strApiPath = System.IO.Path.GetDirectoryName(strApiPath) + "\\DataFiles\\Payroll.ini";

      IniParser objIniParser = new IniParser(strApiPath);

      strPortalReferenceNo = objIniParser.GetSetting("Database", "PortalEndpoint");
      string strLiveApiURI = "https://auth.payroll-portal.example/";
      string strLiveApiPublicKey = "api/";

      string strStagingApiURI = "https://staging-auth.payroll-portal.example/";
      string strStagingApiPublicKey = "api/";

      string strTestingApiURI = "http://testing-auth.payroll-portal.example/";
      string strTestingPublicKey = "api/";


      string strDevApiURI = "http://localhost:51106/";
      string strDevApiPublicKey = "api/";

      try
      {
        if (strPortalReferenceNo != null)
        {
          if (strPortalReferenceNo.ToUpper() == "Development".ToUpper())
          {
            strResult = strDevApiURI + strDevApiPublicKey;
          }
          else if (strPortalReferenceNo.ToUpper() == "Testing".ToUpper())
          {            
            strResult = strTestingApiURI + strTestingPublicKey;
          }
          else if (strPortalReferenceNo.ToUpper() == "Staging".ToUpper())
          {
            strResult = strStagingApiURI + strStagingApiPublicKey;
          }
          else
          {
            strResult = strLiveApiURI + strLiveApiPublicKey;
          }
        }
        else
        {
          strResult = strLiveApiURI + strLiveApiPublicKey;
        }
      }
      catch (System.Exception ex)
      {
        throw;
      } // Try Catch

      return strResult;
    } // internal static string GetAuthAPIURI() 
    #endregion
  } // class clsWebApi
} // namespace CyteFen
