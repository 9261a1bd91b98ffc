/*
 * Supplies a default value for each column data type, plus a none label and the empty form of a
 * date mask.
 */
using System;

namespace DraleRix.Generic.Constants
{
    //Defaults:
    //DateTime: 1900/01/01 00:00
    //Integer: 0
    //Double: 0
    //Boolean: False
    //String: Empty string

    public class clsDefaultColumnValues
    {
        #region Constants
            public const int int_DEFAULT_VALUE = 0;
            public const double dbl_DEFAULT_VALUE = 0;
            public const bool bln_DEFAULT_VALUE = false;
            public const string str_DEFAULT_VALUE = "";
            public const string str_DEFAULT_NONE_VALUE = "(None)";

            /// <summary>
            /// DateTime cannot be const in C#, so this is static readonly: it is set when the type
            /// loads and cannot appear in a switch case or as a default parameter value.
            /// </summary>
            public static readonly DateTime dtm_DEFAULT_VALUE = new DateTime(1900, 1, 1);

            /// <summary>
            /// Ten characters in the same layout as dd/MM/yyyy, matching an unfilled date mask.
            /// </summary>
            public const string str_DEFAULT_MASKED_EDIT_VALUE = "__/__/____";

        #endregion Constants
    }
}
