/*
 * Sends one HTTP request through HttpWebRequest and returns the response body as a string, with
 * separate helpers to parse text into objects and to put a configured proxy on a request.
 * SubmitWebServiceRequest drives the path: GetWebServiceRequest builds the request, caller headers
 * are added, WriteContentIntoRequestStream writes any body, and GetResultStringFromResponse sends
 * it and reads the body through GetResponseString. A WebException becomes an entry in the caller's
 * message list and a false result; other exceptions are rethrown. Building a request also replaces
 * the process-wide certificate callback, which affects every later HTTPS connection.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Text;
using System.IO;
using System.Collections.Specialized;
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using Newtonsoft.Json;
using System.Xml.Serialization;

namespace BRASAVEL
{
    public class clsWebServiceHelper
    {
        /// <summary>
        /// Returns false when a WebException occurs; the body reaches vstrStringResponse only on a
        /// 200 reply, and rlsBLLErrors must be a list because failures are added to it.
        /// </summary>
        public bool SubmitWebServiceRequest(string vstrURL,
                                            string vstrRequestMethod, 
                                            string vstrContent,
                                            GalneRen.WebService.Enums.RequestContentType venmContentType,
                                            GalneRen.WebService.Enums.ResponseAcceptType venmAcceptType,
                                            NameValueCollection vnvcHeaders,
                                            ref string vstrStringResponse, 
                                            ref List<clsBLLMessage> rlsBLLErrors)
        {
            bool blnReturn = true; 

            try
            {

                //Step 1 : Get pre-configured Web Request object
                HttpWebRequest objWR = GetWebServiceRequest(vstrURL, vstrRequestMethod, venmContentType, venmAcceptType); 
                // ContentLength is the UTF-8 byte count, not the character count, to match the
                // bytes written later: "é" is one character but two bytes, giving 2. A null
                // vstrContent throws here and is rethrown.
                objWR.ContentLength = new UTF8Encoding().GetByteCount(vstrContent);

                if (vnvcHeaders != null)
                {
                    if (vnvcHeaders.Count > 0)
                    {
                        // Headers that HttpWebRequest sets through its own properties, such as
                        // Content-Type, are rejected here with an ArgumentException, which is
                        // rethrown.
                        objWR.Headers.Add(vnvcHeaders);
                    }

                }
                //Step 2 : Write request content into the Web Request object
                if(vstrContent.Trim().Length > 0)                   //GET request has no content
                {
                    // The write step returns true or throws, so this value is simply replaced by
                    // the response step's result.
                    blnReturn = WriteContentIntoRequestStream(vstrContent, ref objWR);
                } 

                //Step 3 : Get Response from the Stream object within the web request object
                blnReturn = GetResultStringFromResponse(objWR, ref vstrStringResponse, ref rlsBLLErrors);

            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        private HttpWebRequest GetWebServiceRequest(string vstrURL,
                                                   string vstrRequestMethod,  
                                                   GalneRen.WebService.Enums.RequestContentType venmContentType,
                                                   GalneRen.WebService.Enums.ResponseAcceptType venmAcceptType)
        {
            string strAcceptType = "";
            string strContentType = "";

            HttpWebRequest objWR;

            GalneRen.WebService.EnumConversion.clsEnumConversion objEnumConversion
                = new GalneRen.WebService.EnumConversion.clsEnumConversion();

            try
            {
                objEnumConversion.GetAcceptTypeFromEnum(ref strAcceptType, venmAcceptType);
                objEnumConversion.GetContentTypeFromEnum(ref strContentType, venmContentType);

                objWR = (HttpWebRequest)WebRequest.Create(vstrURL);
                objWR.Method = vstrRequestMethod;
                objWR.ContentType = strContentType;
                objWR.PreAuthenticate = true;
                // Buffering keeps the written body in memory so the request can be resent, for
                // example after a redirect or an authentication challenge.
                objWR.AllowWriteStreamBuffering = true;
                objWR.Accept = strAcceptType;

                // This static callback is replaced on every call and applies to all later HTTPS
                // connections in the process; it accepts a certificate only when validation found
                // no policy errors, so a name mismatch or an untrusted chain is refused.
                ServicePointManager.ServerCertificateValidationCallback = (sender,  certificate,  chain,  sslPolicyErrors ) => 
                {
                    return sslPolicyErrors == SslPolicyErrors.None; 
                }; 
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return objWR;
        }

        /// <summary>
        /// Writes the UTF-8 bytes in one call; disposing the stream at the end of the using block
        /// completes the body before GetResponse runs.
        /// </summary>
        private bool WriteContentIntoRequestStream(string vstrContent, ref HttpWebRequest vobjRequest)
        {
            bool blnReturn = true;
            byte[] objSendData = new byte[0];
            UTF8Encoding objUTF8Enoding = new UTF8Encoding();

            try
            {
                objSendData = objUTF8Enoding.GetBytes(vstrContent);
                using (Stream objRequestStream = vobjRequest.GetRequestStream())
                {
                    objRequestStream.Write(objSendData, 0, objSendData.Length);
                }
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        private bool GetResultStringFromResponse(HttpWebRequest vobjRequest, ref string strResponseString, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            // Both failure paths fill this one object, so at most one message is added per call.
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            
            try
            {
                using (HttpWebResponse objResponse = (HttpWebResponse)vobjRequest.GetResponse())
                {
                    if (objResponse.StatusCode != HttpStatusCode.OK)
                    {
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                        objBLLMessage.MessageDescription = objResponse.StatusDescription;
                        rlsBLLMessage.Add(objBLLMessage);
                    }
                    else
                    {
                        strResponseString = GetResponseString(objResponse);
                    }
                }
            }
            catch (WebException Ex)
            {
                 // A protocol failure such as a 404 carries a response, giving the title
                 // "NotFound"; a failure with no response, such as a DNS lookup failure, falls
                 // back to the WebException status, e.g. "NameResolutionFailure".
                 HttpWebResponse objErrorResponse = Ex.Response as HttpWebResponse;

                 objBLLMessage.MessageDescription = Ex.Message;
                 objBLLMessage.MessageLocation = "clsWebServiceHelper";
                 objBLLMessage.MessageTitle = objErrorResponse != null ? objErrorResponse.StatusCode.ToString() : Ex.Status.ToString();
                 objBLLMessage.MessageType = clsEnum.enmMessageType.Urgent;

                 rlsBLLMessage.Add(objBLLMessage);
                 blnReturn = false;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        private string GetResponseString(HttpWebResponse vobjResponse)
        {
            string strRetVal = "";

            try
            {
                // The body is decoded as UTF-8 whatever charset the server declares.
                Encoding enc = System.Text.Encoding.UTF8;
                // This StreamReader constructor still honours a byte order mark, so a body that
                // starts with a UTF-16 mark is decoded by that mark instead.
                using (StreamReader objReader = new StreamReader(vobjResponse.GetResponseStream(), enc))
                {
                    strRetVal = objReader.ReadToEnd();
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return strRetVal;
        }

        public bool DeserialiseXMLString(string vstrStringToDeserialise, Type vobjTargetType, object robjReturn)
        {
            bool blnReturn = true;
            // The serializer is built before the try block, so a type that XmlSerializer cannot
            // handle throws InvalidOperationException straight to the caller.
            XmlSerializer objXMLSerialiser = new XmlSerializer(vobjTargetType);

            try
            {
                using (TextReader objTextReader = new StringReader(vstrStringToDeserialise))
                {
                    robjReturn = objXMLSerialiser.Deserialize(objTextReader);
                }
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        public bool DeserialiseJSONString(string vstrStringToDeserialise, object robjReturn)
        {
            bool blnReturn = true;
            try
            {
                // Without a target type Json.NET yields a general token, such as a JObject for an
                // object or a JArray for an array, not an instance of a specific class.
                robjReturn = JsonConvert.DeserializeObject(vstrStringToDeserialise);
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Attaches a WebProxy at strIP with credentials only when GetProxySettings reports true;
        /// otherwise the request is left unchanged. Either way it returns true, and it signals
        /// failure only by throwing.
        /// </summary>
        public bool SetWebRequestProxySettings(ref HttpWebRequest objWebRequest)
        {
            bool blnReturn = true;
            WebProxy objWebProxy = new WebProxy();
            clsConfiguration objConfiguration = new clsConfiguration();
            ICredentials objCreds;

            string strIP = "";
            string strDomain = "";
            string strUserName = "";
            string strPassword = "";
            string strPath = "";
            int intPort = 0;

            try
            {
                if (objConfiguration.GetProxySettings(ref strIP, ref strDomain, ref strUserName, ref strPassword, ref strPath, ref intPort))
                {
                    objWebProxy = new System.Net.WebProxy(strIP);

                    // An empty domain gives a user-and-password credential; otherwise the domain
                    // is included as well.
                    if (strDomain == "")
                    {
                        objCreds = new NetworkCredential(strUserName, strPassword);
                    }
                    else
                    {
                        objCreds = new NetworkCredential(strUserName, strPassword, strDomain);
                    }

                    objWebProxy.Credentials = objCreds;
                    objWebRequest.Proxy = objWebProxy;
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return blnReturn;
        }
    }
}
