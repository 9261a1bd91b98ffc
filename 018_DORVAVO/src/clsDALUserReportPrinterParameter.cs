using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the user report printer procedures from a typed row.
    /// </summary>
    internal class clsDALUserReportPrinterParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUserReportPrinter.lngPKUserReportPrinter;
                }
                if (vdrUserReportPrinter.IsNull("lngFKUser")) rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrUserReportPrinter.lngFKUser;
                if (vdrUserReportPrinter.IsNull("lngFKReport")) rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = vdrUserReportPrinter.lngFKReport;
                if (vdrUserReportPrinter.IsNull("lngFKPrinter")) rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = vdrUserReportPrinter.lngFKPrinter;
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
