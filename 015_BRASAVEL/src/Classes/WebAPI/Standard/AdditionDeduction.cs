#region Imports

using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

#endregion

namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Data carrier for one addition or deduction in web calls. It has no behaviour of its own.
    /// </summary>
    public class AdditionDeduction
    {
        #region Private Variables

        /// <summary>
        /// Addition or Deduction
        /// </summary>
        private bool _blnAddition;

        /// <summary>
        /// Has blnAttachableEarnings
        /// </summary>
        private bool _blnAttachableEarnings;

        /// <summary>
        /// BACS Deduction
        /// </summary>
        private bool _blnBACSDeduction;

        /// <summary>
        /// Carry Forward Deficit
        /// </summary>
        private bool _blnCarryForwardDeficit;

        /// <summary>
        /// CIS
        /// </summary>
        private bool _blnCISDedn;

        /// <summary>
        /// Gross Up
        /// </summary>
        private bool _blnGrossUp;

        /// <summary>
        /// Holiday
        /// </summary>
        private bool _blnHoliday;

        /// <summary>
        /// Holiday Credits
        /// </summary>
        private bool _blnHolidayCredits;

        /// <summary>
        /// Holiday Pay
        /// </summary>
        private bool _blnHolidayPay;

        /// <summary>
        /// NIC
        /// </summary>
        private bool _blnNIC;

        /// <summary>
        /// Pension
        /// </summary>
        private bool _blnPension;

        /// <summary>
        /// Qualifying Earnings
        /// </summary>
        private bool _blnQualifyingEarnings;

        /// <summary>
        /// Reducing Balance
        /// </summary>
        private bool _blnReducingBalance;

        /// <summary>
        /// Salary Exchange
        /// </summary>
        private bool _blnSalaryExchange;

        /// <summary>
        /// Tax
        /// </summary>
        private bool _blnTax;

        /// <summary>
        /// Umbrella Exp
        /// </summary>
        private bool _blnUmbrellaExp;

        /// <summary>
        /// Variable
        /// </summary>
        private bool _blnVar;

        /// <summary>
        /// Multiplier
        /// </summary>
        private decimal _decMultiplier;

        /// <summary>
        /// Optional Rate
        /// </summary>
        private decimal _decOptionalRate;

        /// <summary>
        /// FK to ePaymentType
        /// </summary>
        private int _lngenmPaymentType;

        /// <summary>
        /// Indicates whether the row in question has been modified or not
        /// </summary>
        private int _lngenmRowState;

        /// <summary>
        /// Indicates whether the row in question is new or has been synchronised
        /// </summary>
        private int _lngenmRowSyncState;

        /// <summary>
        /// PK from Company... Denormalised here for web calls
        /// </summary>
        private int _lngFKCompany;

        /// <summary>
        /// Order On Payslip
        /// </summary>
        private int _lngPayslipPriority;

        /// <summary>
        /// PK
        /// </summary>
        private int _lngPKAdditionDeduction;

        /// <summary>
        /// FK from tblCompany
        /// </summary>
        private int _lngWFKCompany;

        /// <summary>
        /// PK Mapping for legacy table mappings
        /// </summary>
        private int _lngWPKAdditionDeduction;

        /// <summary>
        /// Addition/Deduction Description
        /// </summary>
        private string _strDescription;

        /// <summary>
        /// Short Description
        /// </summary>
        private string _strShortDesc;

        #endregion

        #region Accessors

        /// <summary>
        /// blnAddition
        /// </summary>
        public bool blnAddition
        {
            // True means an addition, false means a deduction.
            get { return this._blnAddition; }
            set { this._blnAddition = value; }
        }

        /// <summary>
        /// blnAttachableEarnings
        /// </summary>
        public bool blnAttachableEarnings
        {
            get { return this._blnAttachableEarnings; }
            set { this._blnAttachableEarnings = value; }
        }

        /// <summary>
        /// blnBACSDeduction
        /// </summary>
        public bool blnBACSDeduction
        {
            get { return this._blnBACSDeduction; }
            set { this._blnBACSDeduction = value; }
        }

        /// <summary>
        /// blnCarryForwardDeficit
        /// </summary>
        public bool blnCarryForwardDeficit
        {
            get { return this._blnCarryForwardDeficit; }
            set { this._blnCarryForwardDeficit = value; }
        }

        /// <summary>
        /// blnCISDedn
        /// </summary>
        public bool blnCISDedn
        {
            get { return this._blnCISDedn; }
            set { this._blnCISDedn = value; }
        }

        /// <summary>
        /// blnGrossUp
        /// </summary>
        public bool blnGrossUp
        {
            get { return this._blnGrossUp; }
            set { this._blnGrossUp = value; }
        }

        /// <summary>
        /// blnHoliday
        /// </summary>
        public bool blnHoliday
        {
            get { return this._blnHoliday; }
            set { this._blnHoliday = value; }
        }

        /// <summary>
        /// blnHolidayCredits
        /// </summary>
        public bool blnHolidayCredits
        {
            get { return this._blnHolidayCredits; }
            set { this._blnHolidayCredits = value; }
        }

        /// <summary>
        /// blnHolidayPay
        /// </summary>
        public bool blnHolidayPay
        {
            get { return this._blnHolidayPay; }
            set { this._blnHolidayPay = value; }
        }

        /// <summary>
        /// blnNIC
        /// </summary>
        public bool blnNIC
        {
            get { return this._blnNIC; }
            set { this._blnNIC = value; }
        }

        /// <summary>
        /// blnPension
        /// </summary>
        public bool blnPension
        {
            get { return this._blnPension; }
            set { this._blnPension = value; }
        }

        /// <summary>
        /// blnQualifyingEarnings
        /// </summary>
        public bool blnQualifyingEarnings
        {
            get { return this._blnQualifyingEarnings; }
            set { this._blnQualifyingEarnings = value; }
        }

        /// <summary>
        /// blnReducingBalance
        /// </summary>
        public bool blnReducingBalance
        {
            get { return this._blnReducingBalance; }
            set { this._blnReducingBalance = value; }
        }

        /// <summary>
        /// blnSalaryExchange
        /// </summary>
        public bool blnSalaryExchange
        {
            get { return this._blnSalaryExchange; }
            set { this._blnSalaryExchange = value; }
        }

        /// <summary>
        /// blnTax
        /// </summary>
        public bool blnTax
        {
            get { return this._blnTax; }
            set { this._blnTax = value; }
        }

        /// <summary>
        /// blnUmbrellaExp
        /// </summary>
        public bool blnUmbrellaExp
        {
            get { return this._blnUmbrellaExp; }
            set { this._blnUmbrellaExp = value; }
        }

        /// <summary>
        /// blnVar
        /// </summary>
        public bool blnVar
        {
            get { return this._blnVar; }
            set { this._blnVar = value; }
        }

        /// <summary>
        /// decMultiplier
        /// </summary>
        public decimal decMultiplier
        {
            get { return this._decMultiplier; }
            set { this._decMultiplier = value; }
        }

        /// <summary>
        /// decOptionalRate
        /// </summary>
        public decimal decOptionalRate
        {
            get { return this._decOptionalRate; }
            set { this._decOptionalRate = value; }
        }

        /// <summary>
        /// lngenmPaymentType
        /// </summary>
        public int lngenmPaymentType
        {
            get { return this._lngenmPaymentType; }
            set { this._lngenmPaymentType = value; }
        }

        /// <summary>
        /// lngenmRowState
        /// </summary>
        public int lngenmRowState
        {
            // Holds the row's modified state as an integer enum value.
            get { return this._lngenmRowState; }
            set { this._lngenmRowState = value; }
        }

        /// <summary>
        /// lngenmRowSyncState
        /// </summary>
        public int lngenmRowSyncState
        {
            // Holds whether the row is new or has been synchronised, as an integer enum value.
            get { return this._lngenmRowSyncState; }
            set { this._lngenmRowSyncState = value; }
        }

        /// <summary>
        /// lngFKCompany
        /// </summary>
        public int lngFKCompany
        {
            // Company key copied onto the row so web calls need no join.
            get { return this._lngFKCompany; }
            set { this._lngFKCompany = value; }
        }

        /// <summary>
        /// lngPayslipPriority
        /// </summary>
        public int lngPayslipPriority
        {
            // Sets the order of the line on the payslip.
            get { return this._lngPayslipPriority; }
            set { this._lngPayslipPriority = value; }
        }

        /// <summary>
        /// lngPKAdditionDeduction
        /// </summary>
        public int lngPKAdditionDeduction
        {
            get { return this._lngPKAdditionDeduction; }
            set { this._lngPKAdditionDeduction = value; }
        }

        /// <summary>
        /// lngWFKCompany
        /// </summary>
        public int lngWFKCompany
        {
            // Company foreign key from tblCompany. It is kept apart from lngFKCompany.
            get { return this._lngWFKCompany; }
            set { this._lngWFKCompany = value; }
        }

        /// <summary>
        /// lngWPKAdditionDeduction
        /// </summary>
        public int lngWPKAdditionDeduction
        {
            // Key mapping used for legacy table mappings.
            get { return this._lngWPKAdditionDeduction; }
            set { this._lngWPKAdditionDeduction = value; }
        }

        /// <summary>
        /// strDescription
        /// </summary>
        public string strDescription
        {
            get { return this._strDescription; }
            set { this._strDescription = value; }
        }

        /// <summary>
        /// strShortDesc
        /// </summary>
        public string strShortDesc
        {
            get { return this._strShortDesc; }
            set { this._strShortDesc = value; }
        }

        #endregion
    }
}
