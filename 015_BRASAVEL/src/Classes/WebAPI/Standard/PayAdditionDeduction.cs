namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Holds the properties for the Pay Addition Deduction summary details
    /// </summary>
    public class PayAdditionDeduction
    {
        #region Fields

        private bool _blnCISDedn;
        /// <summary>
        /// When false, decNumberOfHours is not meant to apply, but no code here enforces the link.
        /// </summary>
        private bool _blnHours;
        private bool _blnSalaryExchange;
        private bool _blnUmbrellaExp;
        private decimal _decAmount;
        /// <summary>
        /// Loan values brought forward. This class does not tie them to decAmount.
        /// </summary>
        private decimal _decBFLoanAmount;
        private decimal _decBFLoanDeduction;
        private decimal _decGrossedUpAmount;
        private decimal _decNumberOfHours;
        /// <summary>
        /// decRate and decGrossedUpAmount are independent stored values. Changing the rate does not
        /// update the grossed-up amount here.
        /// </summary>
        private decimal _decRate;
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// Stored as int, while lngWFKPay and lngWPKPayAdditionDeduction are long. Key values
        /// beyond the int range cannot be held in this field.
        /// </summary>
        private int _lngFKPay;
        private int _lngWFKAdditionDeduction;
        private int _lngWFKDepartment;
        private long _lngWFKPay;
        private long _lngWPKPayAdditionDeduction;
        /// <summary>
        /// Backing field for StrVarName. That property alone starts with an upper-case letter, so
        /// reflection or serialisation by name must use that exact casing.
        /// </summary>
        private string _strVarName;

        #endregion

        #region Get/Set

        /// <summary>
        /// Use to set an addition/deduction as a subcontractor payment
        /// </summary>
        public bool blnCISDedn
        {
            get { return _blnCISDedn; }
            set
            {
                _blnCISDedn = value;
            }
        }

        /// <summary>
        /// Use to set that number of hours is set in [decNumberOfHours]
        /// </summary>
        public bool blnHours
        {
            get { return _blnHours; }
            set
            {
                _blnHours = value;
            }
        }

        /// <summary>
        /// Use to set a Salary Exchange addition/deduction
        /// </summary>
        public bool blnSalaryExchange
        {
            get { return _blnSalaryExchange; }
            set
            {
                _blnSalaryExchange = value;
            }
        }

        /// <summary>
        /// Use to set an Umbrella Expense addition/deduction
        /// </summary>
        public bool blnUmbrellaExp
        {
            get { return _blnUmbrellaExp; }
            set
            {
                _blnUmbrellaExp = value;
            }
        }

        /// <summary>
        /// Holds the amount of [decAmount] or adds the [decAdditionDeductionUpliftAmount] to the [decLoanRepaymentAmount]
        /// </summary>
        public decimal decAmount
        {
            get { return _decAmount; }
            set
            {
                _decAmount = value;
            }
        }

        public decimal decBFLoanAmount
        {
            get { return _decBFLoanAmount; }
            set
            {
                _decBFLoanAmount = value;
            }
        }

        public decimal decBFLoanDeduction
        {
            get { return _decBFLoanDeduction; }
            set
            {
                _decBFLoanDeduction = value;
            }
        }

        /// <summary>
        /// Holds the grossed up amount based on the addition / deduction Rate set in the [decRate] form property
        /// </summary>
        public decimal decGrossedUpAmount
        {
            get { return _decGrossedUpAmount; }
            set
            {
                _decGrossedUpAmount = value;
            }
        }

        /// <summary>
        /// Holds the number of hours input by the user (applies only if [blnHours] is true)
        /// </summary>
        public decimal decNumberOfHours
        {
            get { return _decNumberOfHours; }
            set
            {
                _decNumberOfHours = value;
            }
        }

        /// <summary>
        /// Holds the rate input by the user - the amount entered will be Grossed up by [decGrossedUpAmount]
        /// </summary>
        public decimal decRate
        {
            get { return _decRate; }
            set
            {
                _decRate = value;
            }
        }

        /// <summary>
        /// UI - Flag to say if is a new or modified row
        /// </summary>
        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set
            {
                _lngenmRowState = value;
            }
        }

        /// <summary>
        /// Row Sync state used in the ribbon
        /// </summary>
        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set
            {
                _lngenmRowSyncState = value;
            }
        }

        /// <summary>
        /// FK of the PPAY_Pay table
        /// </summary>
        public int lngFKPay
        {
            get { return _lngFKPay; }
            set
            {
                _lngFKPay = value;
            }
        }

        /// <summary>
        /// FK of the View VPAY_AdditionDeduction within the System Data
        /// </summary>
        public int lngWFKAdditionDeduction
        {
            get { return _lngWFKAdditionDeduction; }
            set
            {
                _lngWFKAdditionDeduction = value;
            }
        }

        public int lngWFKDepartment
        {
            get { return _lngWFKDepartment; }
            set
            {
                _lngWFKDepartment = value;
            }
        }

        public long lngWFKPay
        {
            get { return _lngWFKPay; }
            set
            {
                _lngWFKPay = value;
            }
        }

        public long lngWPKPayAdditionDeduction
        {
            get { return _lngWPKPayAdditionDeduction; }
            set
            {
                _lngWPKPayAdditionDeduction = value;
            }
        }

        /// <summary>
        /// Constructed Variable Name used inthe Payslip
        /// </summary>
        public string StrVarName
        {
            get { return _strVarName; }
            set
            {
                _strVarName = value;
            }
        }

        #endregion
    }
}
