/*
 * An empty public class in the reports constants namespace, with no members.
 */
namespace DraleRix.Reports.Constants
{
    public class ReportPlaceholderBase
    {
    }
}
