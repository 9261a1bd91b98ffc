/*
 * Holds shared default values for data columns: zero, false and an empty string as compile-time
 * constants, plus a "(None)" label and date defaults.
 */
namespace DORVAVO
{
    public class clsDefaultColumnValues
    {
        public const int int_DEFAULT_VALUE = 0;
        public const double dbl_DEFAULT_VALUE = 0.0;
        public const bool bln_DEFAULT_VALUE = false;
        public const string str_DEFAULT_VALUE = "";
        public const string str_DEFAULT_NONE_VALUE = "(None)";
        /// <summary>
        /// DateTime cannot be a C# const, so these are static readonly; all three copy the other
        /// class's dtm_DEFAULT_VALUE_OLD.
        /// </summary>
        public static readonly System.DateTime dtm_DEFAULT_VALUE = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
        public static readonly System.DateTime dtm_DEFAULT_VALUE_OLD = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
        public static readonly System.DateTime dtm_DEFAULT_VALUE_1800 = GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE_OLD;
    }
}
