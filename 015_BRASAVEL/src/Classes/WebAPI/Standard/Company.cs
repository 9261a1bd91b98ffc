/*
 * Holds one company's settings and details as plain data. Each private field is read and written
 * through a public property with the same name minus the leading m, with no checks, conversions or
 * side effects in between. Nothing is computed here and no field depends on another, so properties
 * can be set in any order and any combination of values can be stored. There is no constructor, so
 * a new instance starts with every bool false, every int 0, every DateTime at DateTime.MinValue
 * and every string null until a caller assigns it.
 */
using System;

namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// The class has no constructor or methods. Instances come from the implicit parameterless
    /// constructor and are filled field by field through the setters, so readers must treat unset
    /// members as their type defaults rather than as missing.
    /// </summary>
    public class Company
    {
        /// <summary>
        /// The bool fields that follow default to false, so a Company built without setting them
        /// reads as having every flag off; there is no separate unset state.
        /// </summary>
        private bool mblnAllowTalmevikToAssessWorkers;

        private bool mblnClosed;

        private bool mblnDefineOwnPostponementOnStaging;

        private bool mblnDisplayForenames;

        /// <summary>
        /// blnEnableEJPostponement and blnWholeMonthPostponementOnEJ are stored apart from the EJ
        /// period counts and from lngPostponeAllEJs, so turning the flag off leaves those values in
        /// place.
        /// </summary>
        private bool mblnEnableEJPostponement;

        private bool mblnForenamesOnPayslip;

        private bool mblnPostponeAssessOnStaging;

        /// <summary>
        /// blnPostponeNewEmployees is stored independently of the NewEmp period counts below.
        /// Setting it false does not clear those counts, so a caller reading both must decide which
        /// one takes precedence.
        /// </summary>
        private bool mblnPostponeNewEmployees;

        private bool mblnProRataAgreement;

        private bool mblnPRPAlignedToTaxPeriod;

        private bool mblnSERelief;

        private bool mblnWholeMonthPostponementOnEJ;

        private bool mblnWholeMonthPostponementOnNewEmp;

        /// <summary>
        /// The DateTime fields default to DateTime.MinValue. Because the type is not nullable, an
        /// unset date and one explicitly set to that value look the same to callers.
        /// </summary>
        private DateTime mdtmDelayAssessmentDate;

        private DateTime mdtmDutyStart;

        private DateTime mdtmThreeYearAnniversary;

        /// <summary>
        /// Held as an int, so only whole numbers fit and any fractional amount must be rounded or
        /// scaled before it is assigned; the setter accepts negatives unchanged.
        /// </summary>
        private int mlngEmploymentAllowance;

        /// <summary>
        /// mlngenmRowState and mlngenmRowSyncState are plain ints whose allowed values are not
        /// defined here; the setters accept any int and the default is 0.
        /// </summary>
        private int mlngenmRowState;

        private int mlngenmRowSyncState;

        /// <summary>
        /// The twelve period counts come in groups named Weekly, TwoWeekly, FourWeekly and Monthly,
        /// each with a plain, an EJ and a NewEmp variant. Nothing here ties a variant to its bool
        /// switch, bounds the count or keeps the groups consistent with each other.
        /// </summary>
        private int mlngFourWeeklyPostponement;

        private int mlngFourWeeklyPostponementEJ;

        private int mlngFourWeeklyPostponementNewEmp;

        private int mlngMonthlyPostponement;

        private int mlngMonthlyPostponementEJ;

        private int mlngMonthlyPostponementNewEmp;

        /// <summary>
        /// mlngPKCompany and mlngWPKCompany are separate ints with no link enforced between them.
        /// Both default to 0, so a Company that was never assigned either one reports 0 for each.
        /// </summary>
        private int mlngPKCompany;

        /// <summary>
        /// These two are ints rather than bools despite the PostponeAll wording, so values other
        /// than 0 and 1 are stored as given; what each value means is decided by the code that
        /// reads them.
        /// </summary>
        private int mlngPostponeAllEJs;

        private int mlngPostponeAllNewEmps;

        private int mlngTwoWeeklyPostponement;

        private int mlngTwoWeeklyPostponementEJ;

        private int mlngTwoWeeklyPostponementNewEmp;

        private int mlngWeeklyPostponement;

        private int mlngWeeklyPostponementEJ;

        private int mlngWeeklyPostponementNewEmp;

        private int mlngWPKCompany;

        /// <summary>
        /// The string fields default to null, not to an empty string. Callers that concatenate or
        /// compare them, for example when building an address from strAddress1 to strAddress4, must
        /// handle null; no trimming, length limit or format check is applied on set.
        /// </summary>
        private string mstrAccountNo;

        /// <summary>
        /// mstrAccountOffice, mstrAccountOfficeRef, mstrTaxDistrict and mstrTaxRef are kept as
        /// independent strings. Setting one never derives or updates another, so any composite
        /// reference must be assembled by the caller.
        /// </summary>
        private string mstrAccountOffice;

        private string mstrAccountOfficeRef;

        /// <summary>
        /// The address is split over four free lines plus separate mstrPostcode and mstrCountry
        /// fields. No line is required before another, so Address3 can be filled while Address2
        /// stays null.
        /// </summary>
        private string mstrAddress1;

        private string mstrAddress2;

        private string mstrAddress3;

        private string mstrAddress4;

        private string mstrCompanyName;

        private string mstrCoRegNo;

        private string mstrCountry;

        private string mstrPhoneNumber;

        private string mstrPostcode;

        private string mstrTaxDistrict;

        private string mstrTaxRef;

        private string mstrVATNo;

        private string mstrEmailAddress;

        /// <summary>
        /// Every property in this class passes straight through to its m-prefixed field: the getter
        /// returns the stored value and the setter overwrites it, so reading right after writing
        /// returns exactly what was written.
        /// </summary>
        public bool blnAllowTalmevikToAssessWorkers
        {
            get
            {
                return this.mblnAllowTalmevikToAssessWorkers;
            }
            set
            {
                this.mblnAllowTalmevikToAssessWorkers = value;
            }
        }

        public bool blnClosed
        {
            get
            {
                return this.mblnClosed;
            }
            set
            {
                this.mblnClosed = value;
            }
        }

        public bool blnDefineOwnPostponementOnStaging
        {
            get
            {
                return this.mblnDefineOwnPostponementOnStaging;
            }
            set
            {
                this.mblnDefineOwnPostponementOnStaging = value;
            }
        }

        public bool blnDisplayForenames
        {
            get
            {
                return this.mblnDisplayForenames;
            }
            set
            {
                this.mblnDisplayForenames = value;
            }
        }

        public bool blnEnableEJPostponement
        {
            get
            {
                return this.mblnEnableEJPostponement;
            }
            set
            {
                this.mblnEnableEJPostponement = value;
            }
        }

        public bool blnForenamesOnPayslip
        {
            get
            {
                return this.mblnForenamesOnPayslip;
            }
            set
            {
                this.mblnForenamesOnPayslip = value;
            }
        }

        public bool blnPostponeAssessOnStaging
        {
            get
            {
                return this.mblnPostponeAssessOnStaging;
            }
            set
            {
                this.mblnPostponeAssessOnStaging = value;
            }
        }

        public bool blnPostponeNewEmployees
        {
            get
            {
                return this.mblnPostponeNewEmployees;
            }
            set
            {
                this.mblnPostponeNewEmployees = value;
            }
        }

        public bool blnProRataAgreement
        {
            get
            {
                return this.mblnProRataAgreement;
            }
            set
            {
                this.mblnProRataAgreement = value;
            }
        }

        public bool blnPRPAlignedToTaxPeriod
        {
            get
            {
                return this.mblnPRPAlignedToTaxPeriod;
            }
            set
            {
                this.mblnPRPAlignedToTaxPeriod = value;
            }
        }

        public bool blnSERelief
        {
            get
            {
                return this.mblnSERelief;
            }
            set
            {
                this.mblnSERelief = value;
            }
        }

        public bool blnWholeMonthPostponementOnEJ
        {
            get
            {
                return this.mblnWholeMonthPostponementOnEJ;
            }
            set
            {
                this.mblnWholeMonthPostponementOnEJ = value;
            }
        }

        public bool blnWholeMonthPostponementOnNewEmp
        {
            get
            {
                return this.mblnWholeMonthPostponementOnNewEmp;
            }
            set
            {
                this.mblnWholeMonthPostponementOnNewEmp = value;
            }
        }

        /// <summary>
        /// The value, including its DateTime Kind, is returned exactly as set, with no conversion
        /// to local or universal time.
        /// </summary>
        public System.DateTime dtmDelayAssessmentDate
        {
            get
            {
                return this.mdtmDelayAssessmentDate;
            }
            set
            {
                this.mdtmDelayAssessmentDate = value;
            }
        }

        public System.DateTime dtmDutyStart
        {
            get
            {
                return this.mdtmDutyStart;
            }
            set
            {
                this.mdtmDutyStart = value;
            }
        }

        public System.DateTime dtmThreeYearAnniversary
        {
            get
            {
                return this.mdtmThreeYearAnniversary;
            }
            set
            {
                this.mdtmThreeYearAnniversary = value;
            }
        }

        /// <summary>
        /// The setter accepts any int, including negatives, int.MinValue and int.MaxValue; no range
        /// check or overflow can occur because it only assigns.
        /// </summary>
        public int lngEmploymentAllowance
        {
            get
            {
                return this.mlngEmploymentAllowance;
            }
            set
            {
                this.mlngEmploymentAllowance = value;
            }
        }

        public int lngenmRowState
        {
            get
            {
                return this.mlngenmRowState;
            }
            set
            {
                this.mlngenmRowState = value;
            }
        }

        public int lngenmRowSyncState
        {
            get
            {
                return this.mlngenmRowSyncState;
            }
            set
            {
                this.mlngenmRowSyncState = value;
            }
        }

        public int lngFourWeeklyPostponement
        {
            get
            {
                return this.mlngFourWeeklyPostponement;
            }
            set
            {
                this.mlngFourWeeklyPostponement = value;
            }
        }

        public int lngFourWeeklyPostponementEJ
        {
            get
            {
                return this.mlngFourWeeklyPostponementEJ;
            }
            set
            {
                this.mlngFourWeeklyPostponementEJ = value;
            }
        }

        public int lngFourWeeklyPostponementNewEmp
        {
            get
            {
                return this.mlngFourWeeklyPostponementNewEmp;
            }
            set
            {
                this.mlngFourWeeklyPostponementNewEmp = value;
            }
        }

        public int lngMonthlyPostponement
        {
            get
            {
                return this.mlngMonthlyPostponement;
            }
            set
            {
                this.mlngMonthlyPostponement = value;
            }
        }

        public int lngMonthlyPostponementEJ
        {
            get
            {
                return this.mlngMonthlyPostponementEJ;
            }
            set
            {
                this.mlngMonthlyPostponementEJ = value;
            }
        }

        public int lngMonthlyPostponementNewEmp
        {
            get
            {
                return this.mlngMonthlyPostponementNewEmp;
            }
            set
            {
                this.mlngMonthlyPostponementNewEmp = value;
            }
        }

        public int lngPKCompany
        {
            get
            {
                return this.mlngPKCompany;
            }
            set
            {
                this.mlngPKCompany = value;
            }
        }

        /// <summary>
        /// Writing this property leaves blnEnableEJPostponement and the EJ period counts untouched;
        /// the values are not kept in step automatically.
        /// </summary>
        public int lngPostponeAllEJs
        {
            get
            {
                return this.mlngPostponeAllEJs;
            }
            set
            {
                this.mlngPostponeAllEJs = value;
            }
        }

        public int lngPostponeAllNewEmps
        {
            get
            {
                return this.mlngPostponeAllNewEmps;
            }
            set
            {
                this.mlngPostponeAllNewEmps = value;
            }
        }

        public int lngTwoWeeklyPostponement
        {
            get
            {
                return this.mlngTwoWeeklyPostponement;
            }
            set
            {
                this.mlngTwoWeeklyPostponement = value;
            }
        }

        public int lngTwoWeeklyPostponementEJ
        {
            get
            {
                return this.mlngTwoWeeklyPostponementEJ;
            }
            set
            {
                this.mlngTwoWeeklyPostponementEJ = value;
            }
        }

        public int lngTwoWeeklyPostponementNewEmp
        {
            get
            {
                return this.mlngTwoWeeklyPostponementNewEmp;
            }
            set
            {
                this.mlngTwoWeeklyPostponementNewEmp = value;
            }
        }

        public int lngWeeklyPostponement
        {
            get
            {
                return this.mlngWeeklyPostponement;
            }
            set
            {
                this.mlngWeeklyPostponement = value;
            }
        }

        public int lngWeeklyPostponementEJ
        {
            get
            {
                return this.mlngWeeklyPostponementEJ;
            }
            set
            {
                this.mlngWeeklyPostponementEJ = value;
            }
        }

        public int lngWeeklyPostponementNewEmp
        {
            get
            {
                return this.mlngWeeklyPostponementNewEmp;
            }
            set
            {
                this.mlngWeeklyPostponementNewEmp = value;
            }
        }

        public int lngWPKCompany
        {
            get
            {
                return this.mlngWPKCompany;
            }
            set
            {
                this.mlngWPKCompany = value;
            }
        }

        /// <summary>
        /// The setter stores the reference it is given, null included, and the getter hands the
        /// same reference back. Because strings are immutable, a caller can change the stored text
        /// only by assigning again.
        /// </summary>
        public string strAccountNo
        {
            get
            {
                return this.mstrAccountNo;
            }
            set
            {
                this.mstrAccountNo = value;
            }
        }

        public string strAccountOffice
        {
            get
            {
                return this.mstrAccountOffice;
            }
            set
            {
                this.mstrAccountOffice = value;
            }
        }

        public string strAccountOfficeRef
        {
            get
            {
                return this.mstrAccountOfficeRef;
            }
            set
            {
                this.mstrAccountOfficeRef = value;
            }
        }

        public string strAddress1
        {
            get
            {
                return this.mstrAddress1;
            }
            set
            {
                this.mstrAddress1 = value;
            }
        }

        public string strAddress2
        {
            get
            {
                return this.mstrAddress2;
            }
            set
            {
                this.mstrAddress2 = value;
            }
        }

        public string strAddress3
        {
            get
            {
                return this.mstrAddress3;
            }
            set
            {
                this.mstrAddress3 = value;
            }
        }

        public string strAddress4
        {
            get
            {
                return this.mstrAddress4;
            }
            set
            {
                this.mstrAddress4 = value;
            }
        }

        /// <summary>
        /// No value is required here. An instance with a null name is still a complete object, so
        /// code that displays or keys on the name needs its own null check.
        /// </summary>
        public string strCompanyName
        {
            get
            {
                return this.mstrCompanyName;
            }
            set
            {
                this.mstrCompanyName = value;
            }
        }

        public string strCoRegNo
        {
            get
            {
                return this.mstrCoRegNo;
            }
            set
            {
                this.mstrCoRegNo = value;
            }
        }

        public string strCountry
        {
            get
            {
                return this.mstrCountry;
            }
            set
            {
                this.mstrCountry = value;
            }
        }

        public string strPhoneNumber
        {
            get
            {
                return this.mstrPhoneNumber;
            }
            set
            {
                this.mstrPhoneNumber = value;
            }
        }

        public string strPostcode
        {
            get
            {
                return this.mstrPostcode;
            }
            set
            {
                this.mstrPostcode = value;
            }
        }

        public string strTaxDistrict
        {
            get
            {
                return this.mstrTaxDistrict;
            }
            set
            {
                this.mstrTaxDistrict = value;
            }
        }

        public string strTaxRef
        {
            get
            {
                return this.mstrTaxRef;
            }
            set
            {
                this.mstrTaxRef = value;
            }
        }

        public string strVATNo
        {
            get
            {
                return this.mstrVATNo;
            }
            set
            {
                this.mstrVATNo = value;
            }
        }

        /// <summary>
        /// No format check is applied, so text that is not an email address, an empty string and
        /// null are all accepted as they are.
        /// </summary>
        public string strEmailAddress
        {
            get
            {
                return this.mstrEmailAddress;
            }
            set
            {
                this.mstrEmailAddress = value;
            }
        }
    }
}
