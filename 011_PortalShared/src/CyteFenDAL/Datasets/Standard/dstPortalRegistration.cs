using System.Data;

namespace CyteFenDAL.Datasets.Standard
{
    /// <summary>
    /// Portal DataSet of the registration rows of clsRegisterRequest and clsRegisterResponse. The
    /// messages carry the table as it comes from the portal in JSON, so it holds whatever columns the
    /// JSON brings.
    /// </summary>
    public class dstPortalRegistration : DataSet
    {
        public class tblPortalRegistrationDataTable : DataTable
        {
            public tblPortalRegistrationDataTable()
            {
                this.TableName = "tblPortalRegistration";
            }
        }
    }
}
