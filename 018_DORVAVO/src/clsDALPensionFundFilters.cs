using System;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsDALPensionFundFilters:clsDALFilters
    {
        /// <summary>
        /// Property for the Company Auto-Enrolment Status
        /// </summary>
        private GalneRen.Pensions.Enums.CompanyAEStatus menmCompanyAEStatus;
        /// <summary>
        /// An enum filter that defaults to the enum's zero value when never set, which may or may
        /// not be a real status.
        /// </summary>
        public GalneRen.Pensions.Enums.CompanyAEStatus enmCompanyAEStatus
        {
            get { return menmCompanyAEStatus; }
            set { this.menmCompanyAEStatus = value; }
        }
        
        /// <summary>
        /// Property used for filtering by PAPDIS Company
        /// </summary>
        private int mintPKCompany;
        public int intPKCompany
        {
            get { return mintPKCompany; }
            set { this.mintPKCompany = value; }
        }

        /// <summary>
        /// Property used for filtering by Beneficiary
        /// </summary>
        private int mintPKEmployee;
        /// <summary>
        /// The property name says employee while the field comment says beneficiary; both refer to
        /// this one key.
        /// </summary>
        public int intPKEmployee
        {
            get { return mintPKEmployee; }
            set { this.mintPKEmployee = value; }
        }

        /// <summary>
        /// Property used for filtering by Pension Fund
        /// </summary>
        private int mintPKPensionFund;
        public int intPKPensionFund
        {
            get { return mintPKPensionFund; }
            set { this.mintPKPensionFund = value; }
        }

        /// <summary>
        /// Property used for filtering by Period
        /// </summary>
        private int mintPayWM;
        /// <summary>
        /// The period is a plain int, with no pay frequency check; pair it with intPKLUPayFrequency
        /// to identify a period.
        /// </summary>
        public int intPayWM
        {
            get { return mintPayWM; }
            set { this.mintPayWM = value; }
        }

        /// <summary>
        /// Property used for filtering by Pay Frequency
        /// </summary>
        private int mintPKLUPayFrequency;
        public int intPKLUPayFrequency
        {
            get { return mintPKLUPayFrequency; }
            set { this.mintPKLUPayFrequency = value; }
        }

        /// <summary>
        /// Property used for filtering by General Activity Type
        /// </summary>
        private GalneRen.AutoEnrolment.Enums.GeneralActivityType menmGeneralActivityType;
        /// <summary>
        /// The only setter here that assigns without this, which makes no difference to how it
        /// behaves.
        /// </summary>
        public GalneRen.AutoEnrolment.Enums.GeneralActivityType enmGeneralActivityType
        {
            get { return menmGeneralActivityType; }
            set { menmGeneralActivityType = value; }
        }

        /// <summary>
        /// All key filters start at 0 and every enum at its zero value; callers set only the
        /// filters they need.
        /// </summary>
        public clsDALPensionFundFilters()
        {

        }
    }
}
