/*
 * An empty class with no members, internal by default because no access modifier is given.
 */
namespace GalneRen.Payroll.Constants
{
    class clsConst
    {
    }
}
