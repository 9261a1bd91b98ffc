/*
 * Four marital status labels, each a capitalised word: Single, Married, Widowed and Divorced.
 */
using System;

namespace GalneRen.Payroll.Constants
{
    public class MaritalStatus
    {
        public const string strSINGLE = "Single";

        public const string strMARRIED = "Married";

        public const string strWIDOWED = "Widowed";

        public const string strDIVORCED = "Divorced";
    }
}
