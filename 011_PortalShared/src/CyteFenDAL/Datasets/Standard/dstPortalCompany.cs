using System.Data;

namespace CyteFenDAL.Datasets.Standard
{
    /// <summary>
    /// Portal DataSet of the company rows of clsCompanyRequest and clsCompanyResponse. The messages
    /// carry the table as it comes from the portal in JSON, so it holds whatever columns the JSON
    /// brings.
    /// </summary>
    public class dstPortalCompany : DataSet
    {
        public class tblPortalCompanyDataTable : DataTable
        {
            public tblPortalCompanyDataTable()
            {
                this.TableName = "tblPortalCompany";
            }
        }
    }
}
