using System.Collections.Generic;
using System.Collections.Specialized;
using System.Net;
using System.Text;
using System.Threading.Tasks;
using GalneRen.Generic;
using Newtonsoft.Json;
using PortalShared.General;
using PortalShared.Messages;
using Xunit;

namespace PortalShared.Tests
{
    public class PortalSharedTests
    {
        /// <summary>
        /// Answers the next request on PortalShared's fixed API address with the given HTTP status,
        /// body and response headers (name, value, ...) and hands back the request's headers.
        /// </summary>
        private static Task<NameValueCollection> Answer(int intStatusCode, string strBody, params string[] strHeaders)
        {
            HttpListener objListener = new HttpListener();
            objListener.Prefixes.Add("http://localhost:55038/api/v0.2/");
            objListener.Start();
            return Task.Run(() =>
            {
                HttpListenerContext objContext = objListener.GetContext();
                for (int i = 0; i < strHeaders.Length; i += 2)
                {
                    objContext.Response.Headers[strHeaders[i]] = strHeaders[i + 1];
                }
                objContext.Response.StatusCode = intStatusCode;
                objContext.Response.KeepAlive = false;
                byte[] bytBody = Encoding.UTF8.GetBytes(strBody);
                objContext.Response.ContentLength64 = bytBody.Length;
                objContext.Response.OutputStream.Write(bytBody, 0, bytBody.Length);
                objContext.Response.Close();
                objListener.Close();
                return objContext.Request.Headers;
            });
        }

        [Fact]
        public void SignInKeepsTheSessionTokenOnlyWhenThePortalAnswersSuccess()
        {
            clsAuthentication objAuthentication = new clsAuthentication();
            List<clsMessage> lsMessage = new List<clsMessage>();
            string strToken = "";

            Task<NameValueCollection> objRequest = Answer(200, "{\"objResult\":{\"strStatus\":\"SUCCESS\"},\"objUserSession\":{\"strSessionToken\":\"S1\",\"strRefreshToken\":\"R1\"}}", "X-API-STATUS", "SUCCESS");
            Assert.True(objAuthentication.AuthenticateOnPortal("jo@example.com", "secret", ref strToken, ref lsMessage));
            Assert.Equal("S1", strToken);
            Assert.Equal(clsEncryption.Base64Encode("jo@example.com:secret"), objRequest.Result["X-AUTH"]);
            Assert.Equal("YOUR_DEVELOPER_KEY", objRequest.Result["X-DEVELOPER-KEY"]);

            objRequest = Answer(200, "{\"objResult\":{\"strStatus\":\"FAILED\",\"strEntity\":\"User\",\"strMessage\":\"Wrong password\"}}", "X-API-STATUS", "UNRECOGNISED USER");
            Assert.False(objAuthentication.AuthenticateOnPortal("jo@example.com", "wrong", ref strToken, ref lsMessage));
            objRequest.Wait();
            Assert.Equal("S1", strToken);
            Assert.Equal("Wrong password", lsMessage[0].MessageDescription);

            // Blank credentials never reach the portal.
            Assert.False(objAuthentication.AuthenticateOnPortal(" ", "secret", ref strToken, ref lsMessage));
            Assert.Equal("Authentication Error", lsMessage[1].MessageTitle);
        }

        [Fact]
        public void SignOutFailsWhenThePortalCallCannotBeCompleted()
        {
            clsUserSession objSession = new clsUserSession { strEmailAddress = "jo@example.com", strSessionToken = "S1", strRefreshToken = "R1" };
            List<clsMessage> lsMessage = new List<clsMessage>();

            Task<NameValueCollection> objRequest = Answer(401, "");
            Assert.False(new clsAuthentication().DeAuthenticateOnPortal(objSession, ref lsMessage));
            objRequest.Wait();
            Assert.Equal("Unauthorized", lsMessage[0].MessageTitle);
        }

        [Fact]
        public void AMissingApiStatusMeansFailedAndANewXTokenReplacesTheRefreshToken()
        {
            clsWebAPIHelper objHelper = new clsWebAPIHelper();
            clsUserSession objSession = new clsUserSession { strEmailAddress = "jo@example.com", strSessionToken = "S1", strRefreshToken = "R1" };
            List<clsMessage> lsMessage = new List<clsMessage>();
            string strSent = "", strReceived = "", strStatus = "";

            Task<NameValueCollection> objRequest = Answer(200, "{}", "X-API-STATUS", "SUCCESS", "X-TOKEN", clsEncryption.Base64Encode("jo@example.com:R2"));
            Assert.True(objHelper.PostObjectData(new clsDeAuthenticateRequest(), "User/Logout", "jo@example.com", "PUT", objSession, ref strSent, ref strReceived, ref strStatus, ref lsMessage));
            Assert.Equal("SUCCESS", strStatus);
            Assert.Equal("R2", objSession.strRefreshToken);
            Assert.Equal("Bearer S1", objRequest.Result["Authorization"]);
            Assert.Equal(clsEncryption.Base64Encode("jo@example.com:R1"), objRequest.Result["X-TOKEN"]);

            objRequest = Answer(200, "{}");
            Assert.True(objHelper.PostObjectData(new clsDeAuthenticateRequest(), "User/Logout", "jo@example.com", "PUT", objSession, ref strSent, ref strReceived, ref strStatus, ref lsMessage));
            objRequest.Wait();
            Assert.Equal("FAILED", strStatus);
            Assert.Equal("R2", objSession.strRefreshToken);
            Assert.False(new Validation().ValidateResponse(strStatus, "Upload failed", ref lsMessage));
            Assert.Equal("Upload failed", lsMessage[0].MessageDescription);
            Assert.False(new Validation().ValidateResponse("BAD TOKEN", "Expired", ref lsMessage));
            Assert.Equal("BAD TOKEN", lsMessage[1].MessageTitle);

            objRequest = Answer(401, "");
            Assert.False(objHelper.PostObjectData(new clsDeAuthenticateRequest(), "User/Logout", "jo@example.com", "PUT", objSession, ref strSent, ref strReceived, ref strStatus, ref lsMessage));
            objRequest.Wait();
            Assert.Equal("Unauthorized", lsMessage[2].MessageTitle);
        }

        [Fact]
        public void NoBearerTokenIsSentWithoutATokenOrAWebRequest()
        {
            clsSecurity objSecurity = new clsSecurity();
            WebClient objClient = new WebClient();

            objSecurity.AddBearerToken("", ref objClient);
            objSecurity.AddBearerToken(ref objClient);
            Assert.Null(objClient.Headers["Authorization"]);
        }

        [Fact]
        public void ReportRequestTravelsUnderItsWireNamesWithTheReportInBase64()
        {
            clsReportRequest objRequest = new clsReportRequest { lngWPKPortalReport = 7, lngWFKCompany = 12, lngenmReportType = 3, bytReportData = new byte[] { 1, 2, 3 } };

            string strJson = JsonConvert.SerializeObject(objRequest);

            Assert.Contains("\"lngWPKPortalReport\":7", strJson);
            Assert.Contains("\"lngWFKCompany\":12", strJson);
            Assert.Contains("\"lngenmReportType\":3", strJson);
            Assert.Contains("\"bytReportData\":\"AQID\"", strJson);
            Assert.Equal(new byte[] { 1, 2, 3 }, JsonConvert.DeserializeObject<clsReportRequest>(strJson).bytReportData);
        }
    }
}
