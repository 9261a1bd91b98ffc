/*
 * Carries one pay record's SPP summary as plain properties, each backed by a private field whose
 * setter stores the value unchanged, with no validation, defaulting or cross-field checks. Nothing
 * in the class ties blnSPPNotDue to decSPPAmount or the start date to the end date, so any such
 * rule must be kept by whoever fills the object.
 */
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Holds the properties for the SPP summary details
    /// </summary>
    public class PaySPP
    {
        private bool _blnSPPNotDue;
        private decimal _decSPPAmount;
        /// <summary>
        /// Left unset, both dates hold DateTime.MinValue, not null, so code testing for a missing
        /// date must compare against that value.
        /// </summary>
        private DateTime _dtmSPPEndDate;
        private DateTime _dtmSPPStartDate;
        private int _lngenmRowState;
        private int _lngenmRowSyncState;
        /// <summary>
        /// lngFKPay is int while lngWFKPay and lngWPKPaySPP are long, so a key above 2,147,483,647
        /// fits only the long fields.
        /// </summary>
        private int _lngFKPay;
        private long _lngWFKPay;
        private long _lngWPKPaySPP;
        /// <summary>
        /// A string field starts as null, so strSPPNotDueReason reads null until a value is set,
        /// even when blnSPPNotDue is false.
        /// </summary>
        private string _strSPPNotDueReason;

        /// <summary>
        /// SPP Not Due, set through UI
        /// </summary>
        public bool blnSPPNotDue
        {
            get { return _blnSPPNotDue; }
            set
            {
                _blnSPPNotDue = value;
            }
        }

        /// <summary>
        /// Shows the final SPP amount due. 
        /// </summary>
        public decimal decSPPAmount
        {
            get { return _decSPPAmount; }
            set
            {
                _decSPPAmount = value;
            }
        }

        public DateTime dtmSPPEndDate
        {
            get { return _dtmSPPEndDate; }
            set
            {
                _dtmSPPEndDate = value;
            }
        }

        public DateTime dtmSPPStartDate
        {
            get { return _dtmSPPStartDate; }
            set
            {
                _dtmSPPStartDate = value;
            }
        }

        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set
            {
                _lngenmRowState = value;
            }
        }

        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set
            {
                _lngenmRowSyncState = value;
            }
        }

        public int lngFKPay
        {
            get { return _lngFKPay; }
            set
            {
                _lngFKPay = value;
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

        public long lngWPKPaySPP
        {
            get { return _lngWPKPaySPP; }
            set
            {
                _lngWPKPaySPP = value;
            }
        }

        /// <summary>
        /// SPP Not Due text, set through UI
        /// </summary>
        public string strSPPNotDueReason
        {
            get { return _strSPPNotDueReason; }
            set
            {
                _strSPPNotDueReason = value;
            }
        }
    }
}
