using System.Data;

namespace CyteFenDAL.Datasets.Standard
{
    /// <summary>
    /// Portal DataSet of the employee rows of clsEmployeeRequest and clsEmployeeResponse. The messages
    /// carry the table as it comes from the portal in JSON, so it holds whatever columns the JSON
    /// brings.
    /// </summary>
    public class dstPortalEmployee : DataSet
    {
        public class tblPortalEmployeeDataTable : DataTable
        {
            public tblPortalEmployeeDataTable()
            {
                this.TableName = "tblPortalEmployee";
            }
        }
    }
}
