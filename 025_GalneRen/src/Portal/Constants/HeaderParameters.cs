namespace GalneRen.Portal.Constants
{
     public class HeaderParameters
     {
          public const string strAUTHENTICATION_CREDENTIALS = "X-AUTH"; // Contains the base64 encoding of Username:sha256(password) in a single field.
          public const string strREFRESH_TOKEN = "X-TOKEN"; // Contains the refresh token
          public const string strBEARER_TOKEN = "access_token"; // Contains the bearer token as returned by the refresh token
          public const string strDEVELOPER_KEY = "X-DEVELOPER-KEY"; // Contains the developer key
          public const string strAPI_STATUS = "X-API-STATUS"; // Contains the API status as a free text value
          public const string strDB_CONNECTION = "X-CONN"; // Contains the name of the database connection as passed into this header value
     }
}
