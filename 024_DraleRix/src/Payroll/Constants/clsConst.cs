/*
 * Declares an internal class with no members.
 */
namespace DraleRix.Payroll.Constants
{
    class clsConst
    {
    }
}
