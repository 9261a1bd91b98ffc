/*
 * Exposes one public integer constant, intAnnualPayBill, for other code to read.
 */
using System;

namespace DraleRix.Payroll
{
    public class clsApprenticeLevy
    {
        public const Int32 intAnnualPayBill = 2800000;
    }
}
