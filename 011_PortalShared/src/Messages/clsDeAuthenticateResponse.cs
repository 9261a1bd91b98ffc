/*
 * Response message that pairs a result, holding status and message, with a user session; both are
 * plain references that stay null unless set.
 */
namespace PortalShared.Messages
{
    public class clsDeAuthenticateResponse
    {
        private clsResult _objResult;
        private clsUserSession _objUserSession;

        public clsResult objResult
        {
            get { return _objResult; }
            set { _objResult = value; }
        }

        public clsUserSession objUserSession
        {
            get { return _objUserSession; }
            set { _objUserSession = value; }
        }
    }
}
