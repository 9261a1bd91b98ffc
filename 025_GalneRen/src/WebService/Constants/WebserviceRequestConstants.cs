/*
 * Content and accept types for outgoing requests, each with a Default option that is not a media
 * type, plus WordpressAPICalls URL templates on a local host.
 */
namespace GalneRen.WebService.Constants
{
     public class RequestContentType
     {
          public const string strDEFAULT = "Default";
          public const string strAPPLICATION_XML = "application/xml";
          public const string strAPPLICATION_JSON = "application/json";
     }

     public class ResponseAcceptType
     {
          public const string strDEFAULT = "Default";
          public const string strTEXT_XML = "text/xml";
          public const string strTEXT_JSON = "text/json";
     }

     public class WordpressAPICalls
     {
          /// <summary>
          /// Braced tokens such as {postlimit}, {categorypk}, {taxyear} and {variant} are literal
          /// text and must be replaced before the call.
          /// </summary>
          public const string strGetKBPosts = "http://localhost:56418/wordpress/KBPosts/{postlimit}";
          public const string strGetBlogPosts = "http://localhost:56418/wordpress/BlogPosts/{categorypk}/{postlimit}";
          public const string strGetVersionResponder = "http://localhost:56418/wordpress/VersionResponder/{taxyear}/{variant}";
     }
}
