using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Builds the parameters of the pension sync submission/pay link procedures from a typed row.
    /// </summary>
    internal class clsDALPensionSyncSubmissionPayLinkParameter
    {
        /// <summary>
        /// Copies the columns of the row into parameters named "@" plus the column name; the key
        /// goes in as @lngPK on update only. A null column is sent as "", 0, false or the default
        /// date.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLink;
                }
                if (vdrPensionSyncSubmissionPayLink.IsNull("lngFKPay")) rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPensionSyncSubmissionPayLink.lngFKPay;
                if (vdrPensionSyncSubmissionPayLink.IsNull("lngFKPensionSyncTransaction")) rcmd.Parameters.Add("@lngFKPensionSyncTransaction", SqlDbType.Int).Value = 0;
                else rcmd.Parameters.Add("@lngFKPensionSyncTransaction", SqlDbType.Int).Value = vdrPensionSyncSubmissionPayLink.lngFKPensionSyncTransaction;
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
