/*
 * Turns API status strings and tokens into pass or fail results, appending error messages to a
 * caller's list instead of throwing. ValidateResponse accepts only the exact string "SUCCESS".
 * "BAD TOKEN" adds a titled message with a location, and any other status adds an untitled message
 * built from the server's text. ValidateToken flags only a zero-length token. Both methods rethrow
 * any exception raised inside them.
 */
using System;
using System.Net;
using System.Net.Http;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System.Collections.Generic;
using GalneRen.Generic;

namespace PortalShared
{
    class Validation
    {
        public bool ValidateResponse(string strResult, string strMessage, ref List<GalneRen.Generic.clsMessage> rlsBLLError)
        {
            bool blnNoErrors = true;
            GalneRen.Generic.clsMessage objMessage = new GalneRen.Generic.clsMessage();
            try
            {

                // The comparison is ordinal and case sensitive, so "success" or "SUCCESS " with a
                // trailing space counts as a failure.
                if (strResult == "SUCCESS")
                {
                    blnNoErrors = true;
                }
                else
                {
                    if (strResult == "BAD TOKEN")
                    {
                        blnNoErrors = false;
                        objMessage.MessageTitle = "BAD TOKEN";
                        objMessage.MessageDescription = strMessage;
                        objMessage.MessageLocation = "SyncCompany";
                        objMessage.MessageType = GalneRen.Generic.Enums.MessageType.Error;
                        rlsBLLError.Add(objMessage);
                    }
                    else
                    {
                        // Any other status produces a message from strMessage alone, with no title
                        // or location set.
                        rlsBLLError.Add(new clsMessage(strMessage, GalneRen.Generic.Enums.MessageType.Error));
                        blnNoErrors = false;
                    }
                }
                
            }

            catch (WebException WexcSpecific)
            {

                throw WexcSpecific;
            }
            catch (Exception exc)
            {

                throw exc;
            }
            return blnNoErrors;
        }

        public bool ValidateToken(string strToken, ref List<GalneRen.Generic.clsMessage> rlsBLLError)
        {
            bool blnNoErrors;
            try
            {

                // rlsBLLError must not be null. A null token throws here and the catch rethrows
                // it, so only a zero-length string produces the "BAD TOKEN" message.
                if (strToken.Length == 0)
                {

                    rlsBLLError.Add(new clsMessage("BAD TOKEN", GalneRen.Generic.Enums.MessageType.Error));
                    blnNoErrors = false;

                }
                else
                {

                    blnNoErrors = true;
                }
            }
            catch (WebException WexcSpecific)
            {

                throw WexcSpecific;
            }
            catch (Exception exc)
            {

                throw exc;
            }
            return blnNoErrors;
        }

    }
}
