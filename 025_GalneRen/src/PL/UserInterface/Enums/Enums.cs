/*
 * Declares two enums, one for user interface style and one for view.
 */
namespace GalneRen.PL.UserInterface.Enums
{
    public enum UIStyle
    {
        Classic,
        Modern
    }


    public enum PLView
    {
        Start,
        Payroll,
        Activity
    }
}
