/*
 * Exposes two public string constants, strPinPrev and strPin, for other code.
 */
using System;

namespace DraleRix.Payroll
{
    public class clsPINNumber
    {
        public const String strPinPrev = "PREVIOUS_YEAR_PIN";
        public const String strPin = "CURRENT_YEAR_PIN";
    }
}
