/*
 * Request message holding a single user session object, read and set through one property.
 */
namespace PortalShared.Messages
{
    public class clsDeAuthenticateRequest
    {
        private clsUserSession _objUserSession;

        public clsUserSession objUserSession
        {
            get { return _objUserSession; }
            set { _objUserSession = value; }
        }
    }
}
