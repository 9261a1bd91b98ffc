using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the planned period procedures from a typed row.
    /// </summary>
    internal class clsDALPlannedPeriodParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPlannedPeriod.lngPKPlannedPeriod;
                }
                if (vdrPlannedPeriod.IsNull("lngFKPlannedResource")) rcmd.Parameters.Add("@lngFKPlannedResource", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKPlannedResource", SqlDbType.Int).Value = vdrPlannedPeriod.lngFKPlannedResource;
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
