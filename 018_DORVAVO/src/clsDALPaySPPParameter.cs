/*
 * Fills a SqlCommand's parameter collection from one PaySPP row, for an insert or an update. When
 * the operation is Update, @lngPK is added first. Then the pay link, start and end dates, amount,
 * not-due flag and not-due reason are added in that order. A null column is replaced by a typed
 * default: 0, the shared default date, 0d, false or an empty string.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Sets parameters into SqlCommand objects for clsDALPaySPP
    /// </summary>
    class clsDALPaySPPParameter
    {
        #region Public Methods
        /// <summary>
        /// Sets parameters for the command for the PaySPP dataset table (tblPaySPP)
        /// </summary>
        /// <param name="rcmd">Command object to fill with parameters</param>
        /// <param name="vdrPaySPP">PaySPP row to set parameters from</param>
        /// <param name="venmSQLOperation">Current SQL operation for parameters</param>
        /// <returns>True if no exception filling parameters, otherwise false</returns>
        public bool SetParameter(ref SqlCommand rcmd, dstPaySPP.tblPaySPPRow vdrPaySPP,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnReturn = true;

            try
            {
                //Update specific parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only the Update path adds the key, so insert commands never carry @lngPK.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaySPP.lngPKPaySPP;
                }

                //Add remaining parameters for update and insert commands
                //------------------------- SET PARAMATERS -------------------------------
                if (vdrPaySPP.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPaySPP.lngFKPay;
                }
                if (vdrPaySPP.IsNull("dtmSPPStartDate"))
                {
                    // The null check runs first because the typed property throws on a null
                    // column. A missing start date is sent as the shared default date, not NULL.
                    rcmd.Parameters.Add("@dtmSPPStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSPPStartDate", SqlDbType.DateTime).Value = vdrPaySPP.dtmSPPStartDate;
                }
                if (vdrPaySPP.IsNull("dtmSPPEndDate"))
                {
                    rcmd.Parameters.Add("@dtmSPPEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSPPEndDate", SqlDbType.DateTime).Value = vdrPaySPP.dtmSPPEndDate;
                }
                if (vdrPaySPP.IsNull("dblSPPAmount"))
                {
                    rcmd.Parameters.Add("@dblSPPAmount", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSPPAmount", SqlDbType.Float).Value = vdrPaySPP.dblSPPAmount;
                }
                if (vdrPaySPP.IsNull("blnSPPNotDue"))
                {
                    // A null not-due flag is written as false, which treats the payment as due.
                    rcmd.Parameters.Add("@blnSPPNotDue", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSPPNotDue", SqlDbType.Bit).Value = vdrPaySPP.blnSPPNotDue;
                }
                if (vdrPaySPP.IsNull("strSPPNotDueReason"))
                {
                    // A missing reason becomes an empty string, so the stored column holds ""
                    // rather than NULL.
                    rcmd.Parameters.Add("@strSPPNotDueReason", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSPPNotDueReason", SqlDbType.NVarChar).Value = vdrPaySPP.strSPPNotDueReason;
                }
                //------------------------------------------------------------------------
            }
            catch (SqlException sqe)
            {
                // The exception is thrown again, so the caller sees the failure and gets no return
                // value.
                blnReturn = false;
                throw sqe;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            // This is reached only after every Add succeeded, so the value returned here is true.
            return blnReturn;
        }
        #endregion Public Methods

    }
}
