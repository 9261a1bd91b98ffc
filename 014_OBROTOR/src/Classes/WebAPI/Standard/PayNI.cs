/*
 * Holds a flat set of payroll values as private fields behind plain get/set properties. There is
 * no logic, validation or computed member, so every value read back is exactly what was last
 * assigned. The decimals form two parallel groups of seven, one with the BF prefix and one
 * without, alongside integer row-state and key values and three strings. Nothing here links the
 * fields to each other; any rule tying a BF amount to its unprefixed partner lives in the code
 * that fills or reads the object.
 */
using OBROTOR.Classes.CustomAttributes;

namespace OBROTOR.Classes.WebAPI.Standard
{
    public class PayNI
    {
        /// <summary>
        /// The seven BF amounts mirror the seven unprefixed amounts below, name for name. Each is a
        /// separate field, so setting one never changes its partner. Unset decimals read as 0.
        /// </summary>
        private decimal _decBFNIEarnings;
        private decimal _decBFNIEE;
        private decimal _decBFNIEeRefund;
        private decimal _decBFNIER;
        private decimal _decBFNIErRefund;
        private decimal _decBFNIGrs;
        private decimal _decBFNITotal;
        private decimal _decNIEarnings;
        private decimal _decNIEE;
        private decimal _decNIEeRefund;
        private decimal _decNIER;
        private decimal _decNIErRefund;
        private decimal _decNIGrs;
        private decimal _decNITotal;
        /// <summary>
        /// Row state and sync state are stored as plain int rather than an enum type, so any int
        /// can be assigned and no range is checked here.
        /// </summary>
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// lngFKPay is an int while lngWFKPay and lngWPKPayNI are long. Copying a long key into
        /// lngFKPay needs an explicit cast and only fits for values within the int range.
        /// </summary>
        private int _lngFKPay;
        private long _lngWFKPay;
        private long _lngWPKPayNI;
        /// <summary>
        /// The three strings are null until assigned. xmlNicBands is kept as raw text, and nothing
        /// here parses or checks it.
        /// </summary>
        private string _strNICode;
        private string _strNIRefundNICode;
        private string _xmlNicBands;

      
        public decimal decBFNIEarnings
        {
            get { return _decBFNIEarnings; }
            set { _decBFNIEarnings = value; }
        }

        public decimal decBFNIEE
        {
            get { return _decBFNIEE; }
            set { _decBFNIEE = value; }
        }

        public decimal decBFNIEeRefund
        {
            get { return _decBFNIEeRefund; }
            set { _decBFNIEeRefund = value; }
        }

        public decimal decBFNIER
        {
            get { return _decBFNIER; }
            set { _decBFNIER = value; }
        }

        public decimal decBFNIErRefund
        {
            get { return _decBFNIErRefund; }
            set { _decBFNIErRefund = value; }
        }

        public decimal decBFNIGrs
        {
            get { return _decBFNIGrs; }
            set { _decBFNIGrs = value; }
        }

        public decimal decBFNITotal
        {
            get { return _decBFNITotal; }
            set { _decBFNITotal = value; }
        }

        public decimal decNIEarnings
        {
            get { return _decNIEarnings; }
            set { _decNIEarnings = value; }
        }

        public decimal decNIEE
        {
            get { return _decNIEE; }
            set { _decNIEE = value; }
        }

        public decimal decNIEeRefund
        {
            get { return _decNIEeRefund; }
            set { _decNIEeRefund = value; }
        }

        public decimal decNIER
        {
            get { return _decNIER; }
            set { _decNIER = value; }
        }

        public decimal decNIErRefund
        {
            get { return _decNIErRefund; }
            set { _decNIErRefund = value; }
        }

        public decimal decNIGrs
        {
            get { return _decNIGrs; }
            set { _decNIGrs = value; }
        }

        public decimal decNITotal
        {
            get { return _decNITotal; }
            set { _decNITotal = value; }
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

        public long lngWFKPay
        {
            get { return _lngWFKPay; }
            set { _lngWFKPay = value; }
        }

        public long lngWPKPayNI
        {
            get { return _lngWPKPayNI; }
            set { _lngWPKPayNI = value; }
        }

        public string strNICode
        {
            get { return _strNICode; }
            set { _strNICode = value; }
        }

        public string strNIRefundNICode
        {
            get { return _strNIRefundNICode; }
            set { _strNIRefundNICode = value; }
        }

        public string xmlNicBands
        {
            get { return _xmlNicBands; }
            set { _xmlNicBands = value; }
        }


    }
}
