using System.Data;

namespace CyteFenDAL.Datasets.Standard
{
    /// <summary>
    /// Portal DataSet of the field updates of clsFieldUpdateRequest and clsFieldUpdateResponse. The
    /// messages carry the table as it comes from the portal in JSON, so it holds whatever columns the
    /// JSON brings.
    /// </summary>
    public class dstPortalTempUpdates : DataSet
    {
        public class tblPortalTempUpdatesDataTable : DataTable
        {
            public tblPortalTempUpdatesDataTable()
            {
                this.TableName = "tblPortalTempUpdates";
            }
        }
    }
}
