/*
 * Declares an internal class with no members, visible only inside its assembly.
 */
namespace DraleRix.WorkManagement.Validate
{
    class clsValidate
    {
    }
}
