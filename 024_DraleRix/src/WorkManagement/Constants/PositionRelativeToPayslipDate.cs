/*
 * Lists fifteen offsets from the payslip date as display text, from minus seven to plus seven days
 * in ascending order.
 */
namespace DraleRix.WorkManagement.Constants
{
    public class PositionRelativeToPayslipDate
    {
        #region Constants
            public const string strMINUS_7_DAYS = "-7 Days";
            public const string strMINUS_6_DAYS = "-6 Days";
            public const string strMINUS_5_DAYS = "-5 Days";
            public const string strMINUS_4_DAYS = "-4 Days";
            public const string strMINUS_3_DAYS = "-3 Days";
            public const string strMINUS_2_DAYS = "-2 Days";
            /// <summary>
            /// Only the one-day entries use the singular Day, so no single template such as a
            /// number followed by Days produces every entry.
            /// </summary>
            public const string strMINUS_1_DAY = "-1 Day";
            /// <summary>
            /// The zero offset is the text Payslip Date, not +0 Days.
            /// </summary>
            public const string strPAYSLIP_DATE = "Payslip Date";
            public const string strPLUS_1_DAY = "+1 Day";
            public const string strPLUS_2_DAYS = "+2 Days";
            public const string strPLUS_3_DAYS = "+3 Days";
            public const string strPLUS_4_DAYS = "+4 Days";
            public const string strPLUS_5_DAYS = "+5 Days";
            public const string strPLUS_6_DAYS = "+6 Days";
            public const string strPLUS_7_DAYS = "+7 Days";
        #endregion Constants
    }
}
