/*
 * Three column header texts for a health check grid: issue, area and fix.
 */
namespace DraleRix.Pensions.Constants
{
    public class AEHealthCheckDataGridColumnHeaders
    {
        public const string strIssue = "Issue";
        public const string strArea = "Area";
        public const string strFix = "Fix";
    }
}
