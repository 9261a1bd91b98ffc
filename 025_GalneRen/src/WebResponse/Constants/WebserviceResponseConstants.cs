/*
 * Response status and result codes, error messages, HTTP method names and status text for web
 * service responses. Status and Result share most of their texts, but the locked value differs,
 * ACCOUNT LOCKED in Status and acct_locked in Result, so a value read from one cannot be matched
 * against the other.
 */
using System;

namespace GalneRen.WebResponse.Constants
{
     public class Status
     {
          public const string strSUCCESS = "SUCCESS";
          public const string strBAD_TOKEN = "BAD TOKEN";
          public const string strUNRECOGNISED_USER = "UNRECOGNISED USER";
          public const string strUNRECOGNISED_SOURCE = "UNRECOGNISED SOURCE";
          public const string strFAILED = "FAILED";
          public const string strPARTIAL = "PARTIAL";
          public const string strLOCKED = "ACCOUNT LOCKED";
     }

     public class Result
     {
          public const string strSUCCESS = "SUCCESS";
          public const string strBAD_TOKEN = "BAD TOKEN";
          public const string strFAILED = "FAILED";
          public const string strPARTIAL = "PARTIAL";
          public const string strLOCKED = "acct_locked"; 
     }

     public class ErrorMesage
     {
          public const string strINVALID_SESSION_TOKEN = "Invalid Session Token";
          public const string strBAD_TOKEN = "Bad Token";
     }

     public class Action
     {
          /// <summary>
          /// Upper-case method names, written exactly as HTTP method tokens are sent.
          /// </summary>
          public const string strGET = "GET";
          public const string strPOST = "POST";
          public const string strPUT = "PUT";
          public const string strDELETE = "DELETE";
     }

     public class HttpStatusCodes
     {
          /// <summary>
          /// Equal to HttpStatusCode.Created.ToString() and HttpStatusCode.OK.ToString(), so a
          /// status code's text can be compared directly.
          /// </summary>
          public const string strCreated = "Created";
          public const string strOK = "OK";
     }
}
