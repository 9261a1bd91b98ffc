namespace PortalShared.Messages
{
    /// <summary>
    /// Response to an authenticate request. It carries the result and the user session, including
    /// the tokens.
    /// </summary>
    public class clsAuthenticateResponse
    {
        private clsResult _objResult;
        private clsUserSession _objUserSession;

        /// <summary>
        /// Represents the result of the authentication request such as success or failure etc.
        /// </summary>
        public clsResult objResult
        {
            get { return _objResult; }
            set { _objResult = value; }
        }

        /// <summary>
        /// The user session object containing user registration information.
        /// </summary>
        public clsUserSession objUserSession
        {
            get { return _objUserSession; }
            set { _objUserSession = value; }
        }
    }
}
