/*
 * Declares an empty internal report class in the QuataFen.Standard namespace.
 */
namespace QuataFen.Standard
{
    class clsReport
    {
    }
}
