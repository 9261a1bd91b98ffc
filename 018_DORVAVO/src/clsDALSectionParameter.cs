using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the section procedures from a typed row.
    /// </summary>
    internal class clsDALSectionParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstSection.tblSectionRow vdrSection, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrSection.lngPKSection;
                }
                if (vdrSection.IsNull("strSection")) rcmd.Parameters.Add("@strSection", SqlDbType.NVarChar).Value = "";
                else rcmd.Parameters.Add("@strSection", SqlDbType.NVarChar).Value = vdrSection.strSection;
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
