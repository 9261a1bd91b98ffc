namespace OBROTOR.Classes.WebAPI.Standard
{
	/// <summary>
	/// Data carried between the web portal and the payroll system for a pension beneficiary. It
	/// holds plain get/set properties with no checks, so any value, null strings included, passes
	/// through unchanged.
	/// </summary>
	public class Beneficiary
	{
		#region"Public properties"
		/// <summary>
		/// Zero is the default until a key from the receiving system is assigned. SaveRow-style
		/// callers elsewhere treat a key of zero or less as a new row.
		/// </summary>
		private int _lngPKBeneficiary = 0;
		/// <summary>
		/// Get or set the Beneficiary ID
		/// </summary>
		public int lngPKBeneficiary
		{
			get { return _lngPKBeneficiary; }
			set { _lngPKBeneficiary = value; }
		}

		/// <summary>
		/// This is kept apart from lngPKBeneficiary so the record can be matched across the two
		/// systems by its web key. The two keys come from different systems and must not be
		/// compared with each other.
		/// </summary>
		private int _lngWPKBeneficiary = 0;
		/// <summary>
		/// WPK Beneficiary (WPK = Web Primary Key, it is the primary key used by the system producing the data, in this case the Website, except for matching then replaced by the PK that is available in the receiving system). 
		/// </summary>
		public int lngWPKBeneficiary
		{
			get { return _lngWPKBeneficiary; }
			set { _lngWPKBeneficiary = value; }
		}

		private string _strBeneficiary;
		/// <summary>
		/// Beneficiary
		/// </summary>
		public string strBeneficiary
		{
			get { return _strBeneficiary; }
			set { _strBeneficiary = value; }
		}

		private bool _blnPensions;
		/// <summary>
		/// Pensions
		/// </summary>
		public bool blnPensions
		{
			get { return _blnPensions; }
			set { _blnPensions = value; }
		}

		private string _strPostcode;
		/// <summary>
		/// Postcode
		/// </summary>
		public string strPostcode
		{
			get { return _strPostcode; }
			set { _strPostcode = value; }
		}

		private string _strAddress1;
		/// <summary>
		/// Address1
		/// </summary>
		public string strAddress1
		{
			get { return _strAddress1; }
			set { _strAddress1 = value; }
		}

		private string _strAddress2;
		/// <summary>
		/// Address2
		/// </summary>
		public string strAddress2
		{
			get { return _strAddress2; }
			set { _strAddress2 = value; }
		}
		
		private string _strAddress3;
		/// <summary>
		/// Address3
		/// </summary>
		public string strAddress3
		{
			get { return _strAddress3; }
			set { _strAddress3 = value; }
		}
		
		private string _strAddress4;
		/// <summary>
		/// Address4
		/// </summary>
		public string strAddress4
		{
			get { return _strAddress4; }
			set { _strAddress4 = value; }
		}
		
		private string _strEmail;
		/// <summary>
		/// Email
		/// </summary>
		public string strEmail
		{
			get { return _strEmail; }
			set { _strEmail = value; }
		}
		
		private string _strPhoneNumber;
		/// <summary>
		/// Telephone Number
		/// </summary>
		public string strPhoneNumber
		{
			get { return _strPhoneNumber; }
			set { _strPhoneNumber = value; }
		}
		
		private string _strNESTEmployerRef;
		/// <summary>
		/// NEST Employer Reference
		/// </summary>
		public string strNESTEmployerRef
		{
			get { return _strNESTEmployerRef; }
			set { _strNESTEmployerRef = value; }
		}
		
		private string _strNOWEmployerIdentifier;
		/// <summary>
		/// Now Employer Identifier
		/// </summary>
		public string strNOWEmployerIdentifier
		{
			get { return _strNOWEmployerIdentifier; }
			set { _strNOWEmployerIdentifier = value; }
		}

		private string _strNOWPayPointCode;
		/// <summary>
		/// NOW Pay Point Code
		/// </summary>
		public string strNOWPayPointCode
		{
			get { return _strNOWPayPointCode; }
			set { _strNOWPayPointCode = value; }
		}
		
		private string _strNOWScheme;
		/// <summary>
		/// NOW Scheme
		/// </summary>
		public string strNOWScheme
		{
			get { return _strNOWScheme; }
			set { _strNOWScheme = value; }
		}
		
		private string _strNOWSchemeIndicator;
		/// <summary>
		/// NOW Scheme Indicator
		/// </summary>
		public string strNOWSchemeIndicator
		{
			get { return _strNOWSchemeIndicator; }
			set { _strNOWSchemeIndicator = value; }
		}
		
		private bool _blnDefaultRecord = false;
		/// <summary>
		/// Default Record
		/// </summary>
		public bool blnDefaultRecord
		{
			get { return _blnDefaultRecord; }
			set { _blnDefaultRecord = value; }
		}

		/// <summary>
		/// The value is a plain int, so nothing here restricts it to 1 to 4. The default of 0
		/// matches none of the listed states.
		/// </summary>
		private int _lngenmRowState = 0;
		/// <summary>
		/// Row State (1=Insert, 2=Update, 3=Select, 4=Delete).
		/// </summary>
		public int lngenmRowState
		{
			get { return _lngenmRowState; }
			set { _lngenmRowState = value; }
		}

		/// <summary>
		/// This decides whether a server change may overwrite a local one. The default of 0 matches
		/// neither listed mode.
		/// </summary>
		private int _lngenmRowSyncState = 0;
		/// <summary>
		/// Row Sync State (1= Only Perform Server Update if Web Update Stamp is Newer, 2= Perform server updates regardless and override local updates).
		/// </summary>
		public int lngenmRowSyncState
		{
			get { return _lngenmRowSyncState; }
			set { _lngenmRowSyncState = value; }
		}

		#endregion"Public properties"
	}
}
