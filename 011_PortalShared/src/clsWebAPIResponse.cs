/*
 * Converts a WebException into an error message on the caller's list. When the server answered,
 * the HTTP status code name, such as NotFound, becomes the title and its status text the
 * description. For failures with no response, such as connection errors, a fixed 500-style
 * description is used with no title.
 */
using System.Net;
using System.Collections.Generic;

namespace PortalShared
{
    public class clsWebAPIResponse
    {
        public void WebExceptionHandler(WebException exception, ref List<GalneRen.Generic.clsMessage> rlsBLLMessage)
        {
            GalneRen.Generic.clsMessage e;
            var httpResponse = exception.Response as HttpWebResponse;
            if (httpResponse != null)
            {
                e = new GalneRen.Generic.clsMessage();
                e.MessageTitle = httpResponse.StatusCode.ToString();
                e.MessageDescription = httpResponse.StatusDescription;
                e.MessageType = GalneRen.Generic.Enums.MessageType.Error;
                rlsBLLMessage.Add(e);
            }
            else
            {
                e = new GalneRen.Generic.clsMessage();
                e.MessageDescription = "(500) An unexpected error occurred on the web server";
                e.MessageType = GalneRen.Generic.Enums.MessageType.Error;
                rlsBLLMessage.Add(e);
            }
        }
    }
}
