/*
 * Turns portal results into pass or fail values, adding an error message to the caller's list on
 * failure. ValidateResponse maps a numeric response status, and ValidateToken checks that a user
 * session carries a token.
 */
using BRASAVEL;
using BRASAVEL.Classes.WebAPI.Responses;
using GalneRen.WebResponse;
using Enums = GalneRen.WebResponse.Enums;
using System;
using System.Collections.Generic;

namespace CyteFen
{
  public class clsValidation
  {
    /// <summary>
    /// Compares enmResult with ResponseStatus values cast to int. Success returns true with no
    /// message, and BadAccessToken returns false with a message titled Bad Token that records its
    /// location. Any other value returns false with a plain error message carrying strMessage.
    /// </summary>
    public static bool ValidateResponse(int enmResult, string strMessage, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnResult;
      clsBLLMessage objError = new clsBLLMessage();

      try
      {
        if (enmResult == (int)Enums.ResponseStatus.Success)
        {
          // SUCCESS            
          blnResult = true;
        }
        else if (enmResult == (int)Enums.ResponseStatus.BadAccessToken)
        {
          // Bad Token Submitted. Force User to login again
          blnResult = false;
          objError.MessageTitle = "Bad Token";
          objError.MessageDescription = strMessage;
          objError.MessageLocation = "Validate Response";
          objError.MessageType = BRASAVEL.clsEnum.enmMessageType.Error;

          rlsBLLError.Add(objError);
        }
        else
        {
          rlsBLLError.Add(new clsBLLMessage(strMessage, BRASAVEL.clsEnum.enmMessageType.Error));
          blnResult = false;
        }
      }
      catch (System.Net.WebException webEx)
      {
        throw (webEx);
      }
      catch (System.Exception ex)
      {
        throw (ex);
      } // Try Catch

      return blnResult;

    } // ValidateResponse

    public bool ValidateToken(clsUserSession vobjUserSession, ref List<clsBLLMessage> rlsBLLError)
    {
      bool blnResult = true;

      try
      {
        // A null or empty token adds Invalid Session Token and returns false, and any other token
        // returns true. A null session throws, and the exception is rethrown.
        if (!string.IsNullOrEmpty(vobjUserSession.strSessionToken))
        {
          if (vobjUserSession.strSessionToken.Length == 0)
          {
            rlsBLLError.Add(new clsBLLMessage("Invalid Session Token", BRASAVEL.clsEnum.enmMessageType.Error));
            blnResult = false;
          }
          else
            blnResult = true;
        }
        else
        {
          rlsBLLError.Add(new clsBLLMessage("Invalid Session Token", BRASAVEL.clsEnum.enmMessageType.Error));
          blnResult = false;
        }
      }
      catch (System.Net.WebException webEx)
      {
        throw (webEx);
      }
      catch (System.Exception ex)
      {
        throw (ex);
      } // Try Catch

      return blnResult;
    }
  } // public class clsValidation
} // namespace CyteFen
