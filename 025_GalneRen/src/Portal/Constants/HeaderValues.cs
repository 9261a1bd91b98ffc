namespace GalneRen.Portal.Constants
{
     public class HeaderValues
     {
          public const string strREFERRER = "TalmevikAPI"; // Used to validate the Request against the Endpoint User
     }
}
