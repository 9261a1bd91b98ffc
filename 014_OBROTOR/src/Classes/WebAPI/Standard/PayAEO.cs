/*
 * Carries one pay AEO record as plain data: amounts, a start and end date, keys, row state values
 * and a reason. Each value sits in its own private field, and its property returns that field
 * unchanged, with no validation or derived values.
 */
namespace BRASAVEL.Classes.WebAPI.Standard
{
	public class PayAEO
	{
		private decimal _decAmount;
		private decimal _decBFLoanAmount;
		private decimal _decBFLoanDeduction;
		private decimal _decCFDeficitAmount;
		private decimal _decCFPERAmount;
		/// <summary>
		/// An unset date reads as DateTime.MinValue, so a default date cannot be told apart from
		/// one that was never assigned.
		/// </summary>
		private System.DateTime _dtmEndDate;
		private System.DateTime _dtmStartDate;
		/// <summary>
		/// lngAdminCharge holds a whole number, while the amount fields above are decimal.
		/// </summary>
		private int _lngAdminCharge;
		private int _lngenmRowState;
		private int _lngenmRowSyncState;
		private int _lngFKPay;
		private int _lngPKPayAEO;
		private int _lngWFKLUAEO;
		/// <summary>
		/// lngWFKPay and lngWPKPayAEO are long, while lngFKPay and lngPKPayAEO are int. Copying
		/// from an int key widens implicitly, but copying a long value back into an int key needs
		/// an explicit cast.
		/// </summary>
		private long _lngWFKPay;
		private long _lngWPKPayAEO;
		private string _strReason;
		public decimal decAmount
		{
			get => _decAmount;
			set => _decAmount = value;
		}

		public decimal decBFLoanAmount
		{
			get => _decBFLoanAmount;
			set => _decBFLoanAmount = value;
		}

		public decimal decBFLoanDeduction
		{
			get => _decBFLoanDeduction;
			set => _decBFLoanDeduction = value;
		}

		public decimal decCFDeficitAmount
		{
			get => _decCFDeficitAmount;
			set => _decCFDeficitAmount = value;
		}

		public decimal decCFPERAmount
		{
			get => _decCFPERAmount;
			set => _decCFPERAmount = value;
		}

		public System.DateTime dtmEndDate
		{
			get => _dtmEndDate;
			set => _dtmEndDate = value;
		}

		public System.DateTime dtmStartDate
		{
			get => _dtmStartDate;
			set => _dtmStartDate = value;
		}

		public int lngAdminCharge { get => _lngAdminCharge; set => _lngAdminCharge = value; }
		public int lngenmRowState
		{
			get => _lngenmRowState;
			set => _lngenmRowState = value;
		}

		public int lngenmRowSyncState
		{
			get => _lngenmRowSyncState;
			set => _lngenmRowSyncState = value;
		}

		public int lngFKPay { get => _lngFKPay; set => _lngFKPay = value; }
		public int lngPKPayAEO { get => _lngPKPayAEO; set => _lngPKPayAEO = value; }
		public int lngWFKLUAEO { get => _lngWFKLUAEO; set => _lngWFKLUAEO = value; }
		public long lngWFKPay { get => _lngWFKPay; set => _lngWFKPay = value; }
		public long lngWPKPayAEO { get => _lngWPKPayAEO; set => _lngWPKPayAEO = value; }
		public string strReason { get => _strReason; set => _strReason = value; }
	}
}
