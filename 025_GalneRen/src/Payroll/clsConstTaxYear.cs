using System;

namespace GalneRen.Payroll
{
    /// <summary>
    /// Constant values relating to the tax year (set 6th April to 5th April
    /// </summary>
    public class clsConstTaxYear
    {
        /// <summary>
        /// Dates relating to tax year
        /// </summary>
        public class clsDates
        {
            /// <summary>
            /// Tax year that this part of the system relates to as String
            /// </summary>
            public const string strTaxYear = "2017-2018";
            public const string strNextTaxYearLong = "2018-2019";

            /// <summary>
            /// Previous tax year relating to this part of the system e.g. 1112
            /// </summary>
            public const string strPreviousTaxYear = "1617";

            /// <summary>
            /// Tax year that this part of the system relates to.  This has to be changed each year as it is used for validation.
            /// </summary>
            public const string strCurrentTaxYear = "1718";
            public const string strNextTaxYear = "1819";

            /// <summary>
            /// Start date of the tax year (NOT section) as string i.e. 06/04/2013
            /// </summary>
            public const string strTaxYearStart = "06/04/2017";

            /// <summary>
            /// End date of the tax year (NOT section) as string i.e. 05/04/2013
            /// </summary>
            public const string strTaxYearEnd = "05/04/2018";


            /// <summary>
            /// Start date of the tax year (NOT section) as a date
            /// </summary>
            public static readonly DateTime dtmTaxYearStart = DateTime.ParseExact(strTaxYearStart, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture);

            /// <summary>
            /// End date of the tax year (NOT section)
            /// </summary>
            public static readonly DateTime dtmTaxYearEnd = DateTime.ParseExact(strTaxYearEnd, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture);
        }
        
        /// <summary>
        /// Tax code uplifts used for camcul
        /// </summary>
        public class clsTaxCodeUplift
        {
            public const string strL = "50";
            public const string strM = "55";
            public const string strN = "45";
        }

        /// <summary>
        /// Tax code constants used for non-proper tax code values
        /// </summary>
        public class clsTaxCodes
        {
            public const string strScottishPrefix = "S";

            /// <summary>
            /// Use for when we specifically need an "K" tax code
            /// </summary>
            public const string strK = "K";

            /// <summary>
            /// Used when we don't have a code to change wirt "Other"
            /// </summary>
            public const string strOther = "0T/BR/D0/NT";

            public const string strL = "L";

            public const string strM = "M";

            public const string strN = "N";

            public const string strStandardTaxCode = "1100L";
        }

        /// <summary>
        /// Jobcentre PIN Numbers (check each year)
        /// </summary>
        public class clsPINNumber
        {
            private const string strPin2014To2015 = "100000FP5004PX01";
            private const string strPin2015To2016 = "100000AP6004PX01";
            private const string strPin2016To2017 = "100000BP7004PX01";
            private const string strPin2017To2018 = "100000PX8003HX01";
            public const string strPinPrev = "100000BP7004PX01";
            public const string strPin = "100000PX8003HX01";
        }
                
        /// <summary>
        /// Constants used in calculations
        /// </summary>
        public class clsCalculation
        {
            /// <summary>
            /// Constants in relation to Employment Allowance
            /// </summary>
            public class clsEmploymentAllowance
            {
                /// <summary>
                /// The yearly allowance an employer get from NI contributions since 6/4/2014
                /// </summary>
                public const int intEmploymentAllowanceLimit = 3000;
            }

            public class clsApprenticeLevy
            {
                public const int intPreviousYearAnnualPayBill = 2800000;
                public const int intAnnualPayBill = 3000000;
                public const int intApprenticeLevyAllowance = 15000;
                public const double intApprenticeLevyRate = 0.5;
            }

        }

        public class clsValidation
        {
            /// <summary>
            /// RegEx For NI Numbers
            /// </summary>
            public const string strValidNINumberPattern = @"^([ACEHJLMOPRSWXY][A-CEGHJ-NPR-TW-Z]|B[A-CEHJ-NPR-TW-Z]|G[ACEGHJ-NPR-TW-Z]|[KT][A-CEGHJ-MPR-TW-Z]|N[A-CEGHJL-NPR-SW-Z]|Z[A-CEGHJ-NPR-TW-Y])[0-9]{6}[A-D ]+$";
            public const string strValidNICodeLettersFor2016And2017 = "A|B|C|H|J|M|X|Z";
        }
    }
}
