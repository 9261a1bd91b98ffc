/*
 * Lists titles for a person as text: common ones first, then honorifics and offices, ending with a
 * none entry and Madam.
 */
namespace DraleRix.Payroll.Constants
{
    public class Title
    {
        #region Constants
            public const string strMr = "Mr";
            public const string strMrs = "Mrs";
            public const string strMiss = "Miss";
            public const string strMs = "Ms";
            public const string strDr = "Dr";
            public const string strProf = "Prof";
            public const string strSir = "Sir";
            public const string strRev = "Rev";

            public const string strLord = "Lord";
            public const string strLady = "Lady";
            public const string strEarl = "Earl";
            public const string strDuke = "Duke";
            public const string strDuchess = "Duchess";
            public const string strPrince = "Prince";
            public const string strPrincess = "Princess";
            /// <summary>
            /// Rt. Hon. keeps its full stops and inner space, so it must be matched exactly as
            /// written.
            /// </summary>
            public const string strRtHon = "Rt. Hon.";
            public const string strCllr = "Cllr";
            public const string strDame = "Dame";
            /// <summary>
            /// This text is the same as clsDefaultColumnValues.str_DEFAULT_NONE_VALUE, so the two
            /// compare equal.
            /// </summary>
            public const string strNone = "(None)";
            public const string strMadam = "Madam";
        #endregion Constants
    }
}
