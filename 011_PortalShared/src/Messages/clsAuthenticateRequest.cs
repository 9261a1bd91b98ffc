/*
 * Request message that carries only the user session to be authenticated.
 */
namespace PortalShared.Messages
{
    public class clsAuthenticateRequest
    {
        private clsUserSession _objUserSession;

        public clsUserSession objUserSession
        {
            get { return _objUserSession; }
            set { _objUserSession = value; }
        }
    }
}
