/*
 * Fills a stored-procedure command with the parameters for one billing-rate row: @lngPK first when
 * the operation is Update, then customer key, hourly rate and rate code. Null columns are sent as
 * 0, 0.0 or an empty string rather than as database nulls, and any exception is rethrown to the
 * caller.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO {
    /// <summary>
    /// holds procedures to set sql parameters
    /// </summary>
    /// 
    /// <className>
    /// clsDALBillingRateParameter
    /// </className>
    /// 
    internal class clsDALBillingRateParameter {
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, clsEnum.enmSQLOperation venmSQLOperation) {
            bool endm = true;

            try {
                // parameters sent for all queries
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrBillingRate.lngPKBillingRate;
                }

                if (vdrBillingRate.IsNull("lngFKCustomer") == true) {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = vdrBillingRate.lngFKCustomer;
                }

                // The rate is sent as SqlDbType.Float, SQL Server's 8-byte floating type, matching
                // the double held in the row. A null rate becomes 0.0, which the procedure cannot
                // tell apart from a real zero rate.
                if (vdrBillingRate.IsNull("dblRatePerHour") == true) {
                    rcmd.Parameters.Add("@dblRatePerHour", System.Data.SqlDbType.Float).Value = 0.0;
                } else {
                    rcmd.Parameters.Add("@dblRatePerHour", System.Data.SqlDbType.Float).Value = vdrBillingRate.dblRatePerHour;
                }

                if (vdrBillingRate.IsNull("strRateCode") == true) {
                    rcmd.Parameters.Add("@strRateCode", System.Data.SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strRateCode", System.Data.SqlDbType.NVarChar).Value = vdrBillingRate.strRateCode;
                }

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

    }

}
