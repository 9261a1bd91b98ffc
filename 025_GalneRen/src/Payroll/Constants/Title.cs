/*
 * Title labels held as plain text, ranging from common forms such as Mr and Ms to honours such as
 * Rt. Hon. and Dame.
 */
namespace GalneRen.Payroll.Constants
{
    public class Title
    {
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

        /// <summary>
        /// Stored and compared as the exact text "Prince".
        /// </summary>
        public const string strPrince = "Prince";

        public const string strPrincess = "Princess";

        /// <summary>
        /// This value contains full stops and a space, making it the only title here that is not a
        /// single word.
        /// </summary>
        public const string strRtHon = "Rt. Hon.";

        public const string strCllr = "Cllr";

        public const string strDame = "Dame";

        /// <summary>
        /// The value is wrapped in parentheses, which sets it apart from every actual title.
        /// </summary>
        public const string strNone = "(None)";

        public const string strMadam = "Madam";

    }
}
