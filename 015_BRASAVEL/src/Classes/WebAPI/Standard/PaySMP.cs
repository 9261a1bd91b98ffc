namespace BRASAVEL.Classes.WebAPI.Standard {
    
    
    /// <summary>
    /// There are no comments for BRASAVEL.Classes.WebAPI.Standard.PaySMP in the schema.
    /// </summary>
    public class PaySMP {
        
        /// <summary>
        /// Set only by the caller; nothing in this class derives it from the start date or week
        /// number.
        /// </summary>
        private bool blnFirstSixWeeksField;
        
        /// <summary>
        /// This flag and strSMPNotDueReason are separate fields, and nothing here keeps them
        /// consistent with each other.
        /// </summary>
        private bool blnSMPNotDueField;
        
        /// <summary>
        /// Decimal, not int, so a part day can be held exactly, for example 2.5 days.
        /// </summary>
        private decimal decBFKITDaysField;
        
        /// <summary>
        /// Kept apart from decBFKITDays, so a total of both needs an explicit sum by the caller.
        /// </summary>
        private decimal decKITDaysField;
        
        /// <summary>
        /// Decimal keeps pence exact, for example 151.97 stays 151.97 with no binary rounding
        /// drift.
        /// </summary>
        private decimal decSMPAmountField;
        
        /// <summary>
        /// A DateTime left unset holds DateTime.MinValue, not null, so "no end date" cannot be told
        /// apart from a real date by this type alone.
        /// </summary>
        private System.DateTime dtmSMPEndDateField;
        
        private System.DateTime dtmSMPStartDateField;
        
        /// <summary>
        /// Stored as a plain int with no enum type, so any integer is accepted.
        /// </summary>
        private int lngenmRowStateField;
        
        private int lngenmRowSyncStateField;
        
        /// <summary>
        /// This is an int while lngWFKPay is a long; copying a value across needs a cast that can
        /// overflow above int.MaxValue.
        /// </summary>
        private int lngFKPayField;
        
        private int lngWeekNoField;
        
        /// <summary>
        /// A long, so it can hold keys beyond int range, unlike lngFKPay.
        /// </summary>
        private long lngWFKPayField;
        
        private long lngWPKPaySMPField;
        
        /// <summary>
        /// Null until set; an empty string and null are both possible and are not normalised here.
        /// </summary>
        private string strSMPNotDueReasonField;
        
        /// <summary>
        /// There are no comments for blnFirstSixWeeks in the schema.
        /// </summary>
        public bool blnFirstSixWeeks {
            get {
                return this.blnFirstSixWeeksField;
            }
            set {
                this.blnFirstSixWeeksField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for blnSMPNotDue in the schema.
        /// </summary>
        public bool blnSMPNotDue {
            get {
                return this.blnSMPNotDueField;
            }
            set {
                this.blnSMPNotDueField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for decBFKITDays in the schema.
        /// </summary>
        public decimal decBFKITDays {
            get {
                return this.decBFKITDaysField;
            }
            set {
                this.decBFKITDaysField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for decKITDays in the schema.
        /// </summary>
        public decimal decKITDays {
            get {
                return this.decKITDaysField;
            }
            set {
                this.decKITDaysField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for decSMPAmount in the schema.
        /// </summary>
        public decimal decSMPAmount {
            get {
                return this.decSMPAmountField;
            }
            set {
                this.decSMPAmountField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for dtmSMPEndDate in the schema.
        /// </summary>
        public System.DateTime dtmSMPEndDate {
            get {
                return this.dtmSMPEndDateField;
            }
            set {
                this.dtmSMPEndDateField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for dtmSMPStartDate in the schema.
        /// </summary>
        public System.DateTime dtmSMPStartDate {
            get {
                return this.dtmSMPStartDateField;
            }
            set {
                this.dtmSMPStartDateField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngenmRowState in the schema.
        /// </summary>
        public int lngenmRowState {
            get {
                return this.lngenmRowStateField;
            }
            set {
                this.lngenmRowStateField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngenmRowSyncState in the schema.
        /// </summary>
        public int lngenmRowSyncState {
            get {
                return this.lngenmRowSyncStateField;
            }
            set {
                this.lngenmRowSyncStateField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngFKPay in the schema.
        /// </summary>
        public int lngFKPay {
            get {
                return this.lngFKPayField;
            }
            set {
                this.lngFKPayField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngWeekNo in the schema.
        /// </summary>
        public int lngWeekNo {
            get {
                return this.lngWeekNoField;
            }
            set {
                this.lngWeekNoField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngWFKPay in the schema.
        /// </summary>
        public long lngWFKPay {
            get {
                return this.lngWFKPayField;
            }
            set {
                this.lngWFKPayField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngWPKPaySMP in the schema.
        /// </summary>
        public long lngWPKPaySMP {
            get {
                return this.lngWPKPaySMPField;
            }
            set {
                this.lngWPKPaySMPField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for strSMPNotDueReason in the schema.
        /// </summary>
        public string strSMPNotDueReason {
            get {
                return this.strSMPNotDueReasonField;
            }
            set {
                this.strSMPNotDueReasonField = value;
            }
        }
    }
}
