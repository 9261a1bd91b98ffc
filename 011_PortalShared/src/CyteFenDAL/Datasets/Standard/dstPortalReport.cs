using System.Data;

namespace CyteFenDAL.Datasets.Standard
{
    /// <summary>
    /// Portal DataSet of the report rows of clsReportResponse. The messages carry the table as it comes
    /// from the portal in JSON, so it holds whatever columns the JSON brings.
    /// </summary>
    public class dstPortalReport : DataSet
    {
        public class tblPortalReportDataTable : DataTable
        {
            public tblPortalReportDataTable()
            {
                this.TableName = "tblPortalReport";
            }
        }
    }
}
