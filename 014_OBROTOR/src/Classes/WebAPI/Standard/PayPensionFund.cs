/*
 * Holds pension-fund values for one pay record as private fields behind get/set properties, with
 * no behaviour beyond storing and returning what was assigned. It mixes eight Boolean flags, six
 * decimal values, two row-state integers, keys of mixed int and long width, and one string. No
 * property reads or adjusts another; for example, setting blnEmployeePercentage has no effect on
 * decEePercent. Any such coupling belongs to the code that uses the object.
 */
using System;
using OBROTOR.Classes.CustomAttributes;

namespace OBROTOR.Classes.WebAPI.Standard
{
    #region Json enabled classes
    public class PayPensionFund
    {
        private Boolean _blnAEPension;
        private Boolean _blnEmployeePercentage;
        private Boolean _blnEmployerPaysEeNIRebate;
        private Boolean _blnEmployerPercentage;
        /// <summary>
        /// Despite its lng prefix this field is a Boolean. It backs the blnERNISavingIncluded
        /// property, so anything that looks either up by name must use these differing spellings.
        /// </summary>
        private Boolean _lngblnERNISavingIncluded;
        private Boolean _blnLimits;
        private Boolean _blnMainPension;
        private Boolean _blnSalaryExchange;
        /// <summary>
        /// Booleans default to false and decimals to 0, so an object whose values were never set
        /// reads as all flags off and all values zero.
        /// </summary>
        private decimal _decEePensionablePay;
        private decimal _decEePercent;
        private decimal _decErPensionablePay;
        private decimal _decErPercent;
        private decimal _decMPEE;
        private decimal _decMPER;
        /// <summary>
        /// Row state and sync state are plain int fields with no range check, so any int may be
        /// stored.
        /// </summary>
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// lngFKPay is int, but lngWFKPay and lngWPKPayPensionFund are long, while the other WFK
        /// keys are int. Moving a value between these widths needs a cast that only keeps values
        /// within the int range.
        /// </summary>
        private int _lngFKPay;
        private int _lngWFKAEGroup;
        private long _lngWFKPay;
        private int _lngWFKPaymentSource;
        private int _lngWFKPensionFund;
        private long _lngWPKPayPensionFund;
        /// <summary>
        /// Null until assigned; no format or length is enforced here.
        /// </summary>
        private string _strEmployeeSchemeRef;


        /// <summary>
        /// This property alone starts with an upper-case B. Code or tools that match member names
        /// case-sensitively must use BlnAEPension, not blnAEPension.
        /// </summary>
        public Boolean BlnAEPension
        {
            get { return _blnAEPension; }
            set { _blnAEPension = value; }
        }

        public Boolean blnEmployeePercentage
        {
            get { return _blnEmployeePercentage; }
            set { _blnEmployeePercentage = value; }
        }

        public Boolean blnEmployerPaysEeNIRebate
        {
            get { return _blnEmployerPaysEeNIRebate; }
            set { _blnEmployerPaysEeNIRebate = value; }
        }

        public Boolean blnEmployerPercentage
        {
            get { return _blnEmployerPercentage; }
            set { _blnEmployerPercentage = value; }
        }

        public Boolean blnERNISavingIncluded
        {
            get { return _lngblnERNISavingIncluded; }
            set { _lngblnERNISavingIncluded = value; }
        }

        public Boolean blnLimits
        {
            get { return _blnLimits; }
            set { _blnLimits = value; }
        }

        public Boolean blnMainPension
        {
            get { return _blnMainPension; }
            set { _blnMainPension = value; }
        }

        public Boolean blnSalaryExchange
        {
            get { return _blnSalaryExchange; }
            set { _blnSalaryExchange = value; }
        }

        public decimal decEePensionablePay
        {
            get { return _decEePensionablePay; }
            set { _decEePensionablePay = value; }
        }

        public decimal decEePercent
        {
            get { return _decEePercent; }
            set { _decEePercent = value; }
        }

        public decimal decErPensionablePay
        {
            get { return _decErPensionablePay; }
            set { _decErPensionablePay = value; }
        }

        public decimal decErPercent
        {
            get { return _decErPercent; }
            set { _decErPercent = value; }
        }

        public decimal decMPEE
        {
            get { return _decMPEE; }
            set { _decMPEE = value; }
        }

        public decimal decMPER
        {
            get { return _decMPER; }
            set { _decMPER = value; }
        }

        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set { _lngenmRowState = value; }
        }

        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set { _lngenmRowSyncState = value; }
        }

        public int lngFKPay
        {
            get { return _lngFKPay; }
            set { _lngFKPay = value; }
        }

        public int lngWFKAEGroup
        {
            get { return _lngWFKAEGroup; }
            set { _lngWFKAEGroup = value; }
        }

        public long lngWFKPay
        {
            get { return _lngWFKPay; }
            set { _lngWFKPay = value; }
        }

        public int lngWFKPaymentSource
        {
            get { return _lngWFKPaymentSource; }
            set { _lngWFKPaymentSource = value; }
        }

        public int lngWFKPensionFund
        {
            get { return _lngWFKPensionFund; }
            set { _lngWFKPensionFund = value; }
        }

        public long lngWPKPayPensionFund
        {
            get { return _lngWPKPayPensionFund; }
            set { _lngWPKPayPensionFund = value; }
        }

        public string strEmployeeSchemeRef
        {
            get { return _strEmployeeSchemeRef; }
            set { _strEmployeeSchemeRef = value; }
        }



    }

    #endregion  // Json enabled classes
}
