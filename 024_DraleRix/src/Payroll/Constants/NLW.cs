/*
 * Keeps a start date as text, so each caller must parse it.
 */
using DraleRix.Generic;

namespace DraleRix.Payroll.Constants
{
    public class NLW
    {
        public const string strNLWStartDate = "01/04/2016";
    }
}
