namespace OBROTOR.Classes.WebAPI.Standard
{
	/// <summary>
	/// Data carried between the web portal and the payroll system for a pay addition or deduction.
	/// None of the flags are checked against each other here, so any combination can be set.
	/// </summary>
	public class AdditionDeduction
	{
		#region"Public properties"
		private int _lngPKAdditionDeduction = 0;
		/// <summary>
		/// Get or set the Addition Deduction ID
		/// </summary>
		public int lngPKAdditionDeduction
		{
			get { return _lngPKAdditionDeduction; }
			set { _lngPKAdditionDeduction = value; }
		}
		
		/// <summary>
		/// This web key is separate from lngPKAdditionDeduction, just as lngWFKCompany is separate
		/// from lngFKCompany. Each pair names the same entity in two different systems.
		/// </summary>
		private int _lngWPKAdditionDeduction = 0;
		/// <summary>
		/// WPK Addition/Deduction (WPK = Web Primary Key, it is the primary key used by the system producing the data, in this case the Website).
		/// </summary>
		public int lngWPKAdditionDeduction
		{
			get { return _lngWPKAdditionDeduction; }
			set { _lngWPKAdditionDeduction = value; }
		}
		
		private string _strDescription;
		/// <summary>
		/// Description
		/// </summary>
		public string strDescription
		{
			get { return _strDescription; }
			set { _strDescription = value; }
		}
		
		private int _lngFKCompany = 0;
		/// <summary>
		/// Company ID
		/// </summary>
		public int lngFKCompany
		{
			get { return _lngFKCompany; }
			set { _lngFKCompany = value; }
		}
		
		private string _strShortDesc;
		/// <summary>
		/// Short Description
		/// </summary>
		public string strShortDesc
		{
			get { return _strShortDesc; }
			set { _strShortDesc = value; }
		}

		private bool _blnAddition = false;
		/// <summary>
		/// Addition
		/// </summary>
		public bool blnAddition
		{
			get { return _blnAddition; }
			set { _blnAddition = value; }
		}

		private bool _blnBACSDeduction = false;
		/// <summary>
		/// BACS Deduction
		/// </summary>
		public bool blnBACSDeduction
		{
			get { return _blnBACSDeduction; }
			set { _blnBACSDeduction = value; }
		}

		private bool _blnCarryForwardDeficit = false;
		/// <summary>
		/// Carry Forward Deficit
		/// </summary>
		public bool blnCarryForwardDeficit
		{
			get { return _blnCarryForwardDeficit; }
			set { _blnCarryForwardDeficit = value; }
		}

		private bool _blnCISDedn = false;
		/// <summary>
		/// CIS Deduction
		/// </summary>
		public bool blnCISDedn
		{
			get { return _blnCISDedn; }
			set { _blnCISDedn = value; }
		}

		private bool _blnGrossUp = false;
		/// <summary>
		/// Gross Up
		/// </summary>
		public bool blnGrossUp
		{
			get { return _blnGrossUp; }
			set { _blnGrossUp = value; }
		}
		
		private bool _blnHoliday = false;
		/// <summary>
		/// Holiday
		/// </summary>
		public bool blnHoliday
		{
			get { return _blnHoliday; }
			set { _blnHoliday = value; }
		}

		private bool _blnHolidayCredits = false;
		/// <summary>
		/// Holiday Credits
		/// </summary>
		public bool blnHolidayCredits
		{
			get { return _blnHolidayCredits; }
			set { _blnHolidayCredits = value; }
		}
		
		private bool _blnHolidayPay = false;
		/// <summary>
		/// Holiday Pay
		/// </summary>
		public bool blnHolidayPay
		{
			get { return _blnHolidayPay; }
			set { _blnHolidayPay = value; }
		}
		
		private bool _blnNIC = false;
		/// <summary>
		/// NIC
		/// </summary>
		public bool blnNIC
		{
			get { return _blnNIC; }
			set { _blnNIC = value; }
		}
		
		private bool _blnPension = false;
		/// <summary>
		/// Pension
		/// </summary>
		public bool blnPension
		{
			get { return _blnPension; }
			set { _blnPension = value; }
		}
		
		private bool _blnAttachableEarnings = false;
		/// <summary>
		/// Attachable Earnings
		/// </summary>
		public bool blnAttachableEarnings
		{
			get { return _blnAttachableEarnings; }
			set { _blnAttachableEarnings = value; }
		}
		
		private bool _blnQualifyingEarnings = false;
		/// <summary>
		/// Qualifying Earnings
		/// </summary>
		public bool blnQualifyingEarnings
		{
			get { return _blnQualifyingEarnings; }
			set { _blnQualifyingEarnings = value; }
		}
		
		private bool _blnReducingBalance = false;
		/// <summary>
		/// Reducing Balance
		/// </summary>
		public bool blnReducingBalance
		{
			get { return _blnReducingBalance; }
			set { _blnReducingBalance = value; }
		}

		private bool _blnSalaryExchange = false;
		/// <summary>
		/// Salary Exchange
		/// </summary>
		public bool blnSalaryExchange
		{
			get { return _blnSalaryExchange; }
			set { _blnSalaryExchange = value; }
		}
		
		private bool _blnTax = false;
		/// <summary>
		/// Tax
		/// </summary>
		public bool blnTax
		{
			get { return _blnTax; }
			set { _blnTax = value; }
		}
		
		private bool _blnUmbrellaExp = false;
		/// <summary>
		/// Umbrella Exp
		/// </summary>
		public bool blnUmbrellaExp
		{
			get { return _blnUmbrellaExp; }
			set { _blnUmbrellaExp = value; }
		}
		
		private bool _blnVar = false;
		/// <summary>
		/// Var
		/// </summary>
		public bool blnVar
		{
			get { return _blnVar; }
			set { _blnVar = value; }
		}
		
		/// <summary>
		/// Decimal is used so that pay arithmetic has no binary rounding. The default of 0 means a
		/// multiplier that is never set yields zero.
		/// </summary>
		private decimal _decMultiplier = 0;
		/// <summary>
		/// Multiplier
		/// </summary>
		public decimal decMultiplier
		{
			get { return _decMultiplier; }
			set { _decMultiplier = value; }
		}
		
		private decimal _decOptionalRate = 0;
		/// <summary>
		/// Optional Rate
		/// </summary>
		public decimal decOptionalRate
		{
			get { return _decOptionalRate; }
			set { _decOptionalRate = value; }
		}
		
		/// <summary>
		/// An int holding an enumeration value, and nothing here checks its range. The default is
		/// 0.
		/// </summary>
		private int _lngenmPaymentType = 0;
		/// <summary>
		/// Payment type.
		/// </summary>
		public int lngenmPaymentType
		{
			get { return _lngenmPaymentType; }
			set { _lngenmPaymentType = value; }
		}
		
		private int _lngPayslipPriority = 0;
		/// <summary>
		/// Payslip Priority
		/// </summary>
		public int lngPayslipPriority
		{
			get { return _lngPayslipPriority; }
			set { _lngPayslipPriority = value; }
		}

		/// <summary>
		/// Same codes as the other web records: 1 is Insert, 2 Update, 3 Select and 4 Delete. The
		/// default of 0 matches none of them.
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
		/// Same codes as the other web records. The default of 0 matches neither listed mode.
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
		
		/// <summary>
		/// This is the company key in the web system, kept apart from lngFKCompany, which is the
		/// key in the receiving system.
		/// </summary>
		private int _lngWFKCompany = 0;
		/// <summary>
		/// WFKCompany
		/// </summary>
		public int lngWFKCompany
		{
			get { return _lngWFKCompany; }
			set { _lngWFKCompany = value; }
		}

		#endregion"Public properties"
	}
}
