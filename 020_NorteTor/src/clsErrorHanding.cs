using System;
using System.IO;
using System.Net;

namespace NorteTor
{
    /// <summary>
    /// Reads what a web service sent back with an error status, for the message shown to the user.
    /// </summary>
    public class clsErrorHanding
    {
        /// <summary>
        /// Puts the status code, its description and the body of the response into rstrMessage,
        /// e.g. "401 Unauthorized: Invalid credentials". Returns false when there is no response
        /// (the server was not reached), leaving rstrMessage as it was.
        /// </summary>
        public bool GetMessageFromHttpWebResponse(HttpWebResponse vobjResponse, ref string rstrMessage)
        {
            if (vobjResponse == null)
            {
                return false;
            }

            string strBody = "";
            using (StreamReader objReader = new StreamReader(vobjResponse.GetResponseStream()))
            {
                strBody = objReader.ReadToEnd().Trim();
            }

            rstrMessage = (int)vobjResponse.StatusCode + " " + vobjResponse.StatusDescription;
            if (strBody != "")
            {
                rstrMessage += ": " + strBody;
            }

            return true;
        }
    }
}
