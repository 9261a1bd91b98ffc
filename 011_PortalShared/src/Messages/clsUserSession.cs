/*
 * Holds a signed-in user's IDs, name, email and tokens as plain get/set properties with no
 * validation. clsWebAPIHelper sends the session token as the Bearer value and the refresh token
 * inside the X-TOKEN header. When a response returns a new X-TOKEN, it overwrites the refresh
 * token. clsSecurity.GetUserSessionObject reads an instance back from the ASP.NET session slot
 * "USER_SESSION".
 */
namespace PortalShared.Messages
{
    public class clsUserSession
    {
        private long _intWPKPortalRegistration;
        private long _intWPKPortalUser;
        private string _strEmailAddress;
        private string _strForename;
        private string _strSurname;
        /// <summary>
        /// Sent as "Bearer &lt;token&gt;" by the session-based helper overloads; an empty value
        /// adds no Authorization header, and a null value throws in AddBearerToken.
        /// </summary>
        private string _strSessionToken;
        /// <summary>
        /// Joined with the email as "email:token" and encoded into X-TOKEN; replaced in place by
        /// the decoded token whenever a response carries X-TOKEN.
        /// </summary>
        private string _strRefreshToken;

        public long intWPKPortalRegistration
        {
            get
            {
                return _intWPKPortalRegistration;
            }
            set
            {
                _intWPKPortalRegistration = value;
            }
        }

        public long intWPKPortalUser
        {
            get
            {
                return _intWPKPortalUser;
            }
            set
            {
                _intWPKPortalUser = value;
            }
        }

        public string strEmailAddress
        {
            get
            {
                return _strEmailAddress;
            }
            set
            {
                _strEmailAddress = value;
            }
        }

        public string strForename
        {
            get
            {
                return _strForename;
            }
            set
            {
                _strForename = value;
            }
        }

        public string strSurname
        {
            get
            {
                return _strSurname;
            }
            set
            {
                _strSurname = value;
            }
        }

        public string strSessionToken
        {
            get
            {
                return _strSessionToken;
            }
            set
            {
                _strSessionToken = value;
            }
        }

        public string strRefreshToken
        {
            get
            {
                return _strRefreshToken;
            }
            set
            {
                _strRefreshToken = value;
            }
        }

    }
}
