using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using System.Xml.Serialization;
using BRASAVEL;
using GalneRen.PensionAPI.Constants;

namespace NorteTor.PensionSync
{
    /// <summary>
    /// Sends requests to the pension data service and reads its replies.
    /// </summary>
    public class clsPensionSyncHelper
    {
        /// <summary>
        /// Sends vstrBody with the given HTTP method and content type, signed with the client
        /// credentials of the sandbox or the live service (chosen by the URL). On success the reply
        /// body goes into rstrResponse. On an error status the service's Error or ErrorResponse
        /// reply (or the failure text) is added to rlsBLLError, located by vstrDescription, and
        /// false is returned.
        /// </summary>
        public bool SubmitPensionSyncRequest(string vstrURL, string vstrHttpMethod, string vstrBody, string vstrContentType, string vstrDescription, ref string rstrResponse, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnTest = vstrURL.StartsWith(PensionSyncBase.strURL_BASE_TEST);
            string strCredentials = blnTest
                ? PensionSyncAuthorization.strCLIENT_ID_TEST + ":" + PensionSyncAuthorization.strCLIENT_SECRET_TEST
                : PensionSyncAuthorization.strCLIENT_ID + ":" + PensionSyncAuthorization.strCLIENT_SECRET;

            HttpWebRequest objRequest = (HttpWebRequest)WebRequest.Create(vstrURL);
            objRequest.Method = vstrHttpMethod;
            objRequest.Accept = PensionSyncContentType.strAPPLICATION_XML;
            objRequest.Headers[HttpRequestHeader.Authorization] = "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes(strCredentials));

            try
            {
                if (vstrHttpMethod != "GET")
                {
                    byte[] bytBody = Encoding.UTF8.GetBytes(vstrBody);
                    objRequest.ContentType = vstrContentType;
                    objRequest.ContentLength = bytBody.Length;
                    using (Stream objStream = objRequest.GetRequestStream())
                    {
                        objStream.Write(bytBody, 0, bytBody.Length);
                    }
                }

                using (HttpWebResponse objResponse = (HttpWebResponse)objRequest.GetResponse())
                using (StreamReader objReader = new StreamReader(objResponse.GetResponseStream(), Encoding.UTF8))
                {
                    rstrResponse = objReader.ReadToEnd();
                }
                return true;
            }
            catch (WebException objWebEx)
            {
                string strMessage = objWebEx.Message;
                if (objWebEx.Response != null)
                {
                    using (StreamReader objReader = new StreamReader(objWebEx.Response.GetResponseStream(), Encoding.UTF8))
                    {
                        rstrResponse = objReader.ReadToEnd();
                    }
                    GetErrorFromResponse(rstrResponse, ref strMessage);
                }

                rlsBLLError.Add(new clsBLLMessage("Pension Sync Error", vstrDescription, strMessage, clsEnum.enmMessageType.Error));
                return false;
            }
        }

        /// <summary>
        /// Reads the code and message of an ErrorResponse or Error reply, e.g. "NotFound: Unknown
        /// intermediary". A reply that is neither leaves rstrMessage unchanged.
        /// </summary>
        private void GetErrorFromResponse(string vstrResponse, ref string rstrMessage)
        {
            XmlSerializer objErrorResponse = new XmlSerializer(typeof(clsErrorResponse));
            XmlSerializer objError = new XmlSerializer(typeof(clsError));
            using (System.Xml.XmlReader objReader = System.Xml.XmlReader.Create(new StringReader(vstrResponse)))
            {
                try
                {
                    if (objErrorResponse.CanDeserialize(objReader))
                    {
                        clsErrorResponse objReply = (clsErrorResponse)objErrorResponse.Deserialize(objReader);
                        rstrMessage = objReply.strCode + ": " + objReply.strMessage;
                    }
                    else if (objError.CanDeserialize(objReader))
                    {
                        clsError objReply = (clsError)objError.Deserialize(objReader);
                        rstrMessage = objReply.strCode + ": " + objReply.strMessage;
                    }
                }
                catch (System.Xml.XmlException)
                {
                    // Not an XML reply: the failure text stays.
                }
            }
        }
    }
}
