using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the section/activity link procedures from a typed row.
    /// </summary>
    internal class clsDALSectionActivityParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstSectionActivity.tblSectionActivityRow vdrSectionActivity, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrSectionActivity.lngPKSectionActivity;
                }
                if (vdrSectionActivity.IsNull("lngFKSection")) rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vdrSectionActivity.lngFKSection;
                if (vdrSectionActivity.IsNull("lngFKActivity")) rcmd.Parameters.Add("@lngFKActivity", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKActivity", SqlDbType.Int).Value = vdrSectionActivity.lngFKActivity;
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
