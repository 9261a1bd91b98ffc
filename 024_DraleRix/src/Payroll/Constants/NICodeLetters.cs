/*
 * Holds sixteen NI code letters as one-character strings, each member named after its letter. They
 * are strings rather than chars, so they work with string methods and join to other text directly.
 * They are not declared in alphabetical order, so anything that needs the letters sorted must sort
 * them itself.
 */
namespace DraleRix.Payroll.Constants
{
    public class NICodeLetters
    {
        #region Constants
            public const string strNICodeA = "A";
            public const string strNICodeB = "B";
            public const string strNICodeC = "C";
            public const string strNICodeD = "D";
            public const string strNICodeE = "E";
            public const string strNICodeF = "F";
            public const string strNICodeG = "G";
            public const string strNICodeS = "S";
            public const string strNICodeX = "X";
            public const string strNICodeJ = "J";
            public const string strNICodeL = "L";
            public const string strNICodeM = "M";
            public const string strNICodeZ = "Z";
            public const string strNICodeI = "I";
            public const string strNICodeK = "K";
            public const string strNICodeH = "H";
        #endregion Constants
    }
}
