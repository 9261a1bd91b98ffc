/*
 * Plain data holder for a beneficiary record, made only of public auto-properties with no logic:
 * two flags, two row-state integers, two integer identifiers, four address lines, contact details
 * and several employer and scheme reference strings.
 */
using System.Data.SqlClient;

namespace BRASAVEL.Classes.WebAPI.Standard
{
	public class Beneficiary
	{
		/// <summary>
		/// The empty constructor leaves every property at its type default: false, zero or null.
		/// </summary>
		public Beneficiary()
		{
		}

		public bool blnDefaultRecord { get; set; }

		public bool blnPensions { get; set; }

		public int lngenmRowState { get; set; }

		public int lngenmRowSyncState { get; set; }

		public int lngPKBeneficiary { get; set; }

		public int lngWPKBeneficiary { get; set; }

		public string strAddress1 { get; set; }

		public string strAddress2 { get; set; }

		public string strAddress3 { get; set; }

		public string strAddress4 { get; set; }

		public string strBeneficiary { get; set; }

		public string strEmail { get; set; }

		public string strNESTEmployerRef { get; set; }

		public string strNOWEmployerIdentifier { get; set; }

		public string strNOWPayPointCode { get; set; }

		public string strNOWScheme { get; set; }

		public string strNOWSchemeIndicator { get; set; }

		public string strPhoneNumber { get; set; }

		public string strPostcode { get; set; }
	}
}
