using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Summary description for clsDALCompanyIndexParameter
    /// This class is used by Data Access Layer classes to pass in SQLParameter values.
    /// All Parameters are read from the given row. The Row is the in-Value and the command object is the out-value that this function sets
    /// The last parameter is the operation being performed
    /// If the operation is an Update then create a parameter for the PK and give it a value from the row
    /// If the value from the dataRow for the given parameter isNull (you cannot do a cast of a DBNull value) (Every row is checked with the isNull() function
    /// so a parameter is not given a "Cast invalid" exception when casting a DBNull value) then give it a value according to the default value of that column
    /// </summary>
    internal class clsDALCompanyIndexParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool isSuccessful = true;
            try
            {
                // Insert adds no @lngPK, so the insert procedure must not require it. For Update
                // the key is read from the row itself.
                if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyIndex.lngPKCompanyIndex;
                }
                // IsNull is checked by column name before the typed property is read, because
                // reading a typed property on a null column throws. A null column is sent as 0,
                // not as a database NULL.
                if(vdrCompanyIndex.IsNull("lngFKCompany") == true)
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyIndex.lngFKCompany;
                }
                if(vdrCompanyIndex.IsNull("lngCompanyIndex") == true)
                {
                    rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = vdrCompanyIndex.lngCompanyIndex;
                }
            }
            catch(SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch(Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
    }
}
