namespace BRASAVEL.Classes.WebAPI.Responses
{
	/// <summary>
	/// Response data for a logged-in portal user. The tokens are only carried here. This class
	/// never creates, checks or refreshes them.
	/// </summary>
	public class clsUserSession
	{
		/// <summary>
		/// The field name says PK but the property exposes it as the web key. Both are 64-bit,
		/// unlike the int keys on the Standard records.
		/// </summary>
		private long _intPKPortalRegistrationWebsite = 0;
		/// <summary>
		/// Get or set the Portal Registration Website Primary Key Value (Website/Mobile App)
		/// </summary>
		public long intWPKPortalRegistration
		{
			get { return _intPKPortalRegistrationWebsite; }
			set { _intPKPortalRegistrationWebsite = value; }
		}

		private long _intPKPortalUserWebsite = 0;
		/// <summary>
		/// Get or set the Portal User Website Primary Key Value (Website/Mobile App)
		/// </summary>
		public long intWPKPortalUser
		{
			get { return _intPKPortalUserWebsite; }
			set { _intPKPortalUserWebsite = value; }
		}

		private string _strEmailAddress;
		/// <summary>
		/// Get or set the Email Address for the Registration.
		/// </summary>
		public string strEmailAddress
		{
			get { return _strEmailAddress; }
			set { _strEmailAddress = value; }
		}

		private string _strForename;
		/// <summary>
		/// Get or set the Forename for the portal user login.
		/// </summary>
		public string strForename
		{
			get { return _strForename; }
			set { _strForename = value; }
		}

		private string _strSurname;
		/// <summary>
		/// Get or set the Surname for the portal user login.
		/// </summary>
		public string strSurname
		{
			get { return _strSurname; }
			set { _strSurname = value; }
		}

		/// <summary>
		/// The token is held as a plain string, and nothing here clears it or limits how long it
		/// lives.
		/// </summary>
		private string _strSessionToken;
		/// <summary>
		/// Get or set the Session Token for the user, used only as a front end client reference, this has been generated already on the server and is given to the user.
		/// </summary>
		public string strSessionToken
		{
			get { return _strSessionToken; }
			set { _strSessionToken = value; }
		}

		private string _strRefreshToken;
		/// <summary>
		/// Get or set the Refresh Token for the user, refresh token is used to get a new session token after logging in when the old one expires.
		/// </summary>
		public string strRefreshToken
		{
			get { return _strRefreshToken; }
			set { _strRefreshToken = value; }
		}


	}
}
