using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Code to set the parameters that are passed to 
    /// an SQL INSERT, UPDATE and DELETE statement 
    /// based on the current state of the 
    /// dstPortalTransactionRecord that is passed 
    /// into this function.  This information is set onto 
    /// the SqlCommand that gets passed in.
    /// </summary>
    ///
    /// <lastupdated>
    ///     03/06/2020
    /// </lastupdated>
    internal class clsDALPortalTransactionParameter
    {

        /// <summary>
        /// Adds one parameter per column to the caller's command, so it must run once on a fresh
        /// command before execution; a second call on the same command adds every name again.
        /// Insert and Delete get the same column set, without the key.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd,
                                 dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction,
                                 clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                // Stored Proc:  PRIMARY KEY used as Parameter on AmendPKPortalTransaction
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only Update carries the key as @lngPK, so the update procedure must declare
                    // it and the insert procedure must not.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPortalTransaction.lngPKPortalTransaction;
                }

                // Stored Proc:  Set parameter object for AmendFKUser
                if (!vdrPortalTransaction.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrPortalTransaction.lngFKUser;
                }
                else
                {
                    // A missing user is sent as 0 rather than DBNull, so the procedure can never
                    // tell an unset user from user 0.
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0;
                }

                // Stored Proc:  Set parameter object for AmendToken
                if (!vdrPortalTransaction.IsNull("strToken"))
                {
                    rcmd.Parameters.Add("@strToken", System.Data.SqlDbType.NVarChar).Value = vdrPortalTransaction.strToken;
                }
                else
                {
                    // Null text columns are sent as an empty string, never as DBNull, so a stored
                    // row never keeps a null here after an amend.
                    rcmd.Parameters.Add("@strToken", System.Data.SqlDbType.NVarChar).Value = "";
                }

                // Stored Proc:  Set parameter object for AmendURI
                if (!vdrPortalTransaction.IsNull("strURI"))
                {
                    rcmd.Parameters.Add("@strURI", System.Data.SqlDbType.NVarChar).Value = vdrPortalTransaction.strURI;
                }
                else
                {
                    rcmd.Parameters.Add("@strURI", System.Data.SqlDbType.NVarChar).Value = "";
                }

                // Stored Proc:  Set parameter object for AmendDataReceived
                if (!vdrPortalTransaction.IsNull("strDataReceived"))
                {
                    // NText carries the received payload without a size limit on the parameter
                    // side.
                    rcmd.Parameters.Add("@strDataReceived", System.Data.SqlDbType.NText).Value = vdrPortalTransaction.strDataReceived;
                }
                else
                {
                    rcmd.Parameters.Add("@strDataReceived", System.Data.SqlDbType.NText).Value = "";
                }

                // Stored Proc:  Set parameter object for AmendDataSent
                if (!vdrPortalTransaction.IsNull("strDataSent"))
                {
                    rcmd.Parameters.Add("@strDataSent", System.Data.SqlDbType.NText).Value = vdrPortalTransaction.strDataSent;
                }
                else
                {
                    rcmd.Parameters.Add("@strDataSent", System.Data.SqlDbType.NText).Value = "";
                }

                // Stored Proc:  Set parameter object for AmendRefreshToken
                if (!vdrPortalTransaction.IsNull("strRefreshToken"))
                {
                    // VarChar, unlike the other text columns, so characters outside the server
                    // code page in the refresh token are not kept.
                    rcmd.Parameters.Add("@strRefreshToken", System.Data.SqlDbType.VarChar).Value = vdrPortalTransaction.strRefreshToken;
                }
                else
                {
                    rcmd.Parameters.Add("@strRefreshToken", System.Data.SqlDbType.VarChar).Value = "";
                }

                // Stored Proc:  Set parameter object for AmendFKPortalSubmissionStatus
                if (!vdrPortalTransaction.IsNull("lngenmPortalSubmissionStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalSubmissionStatus", System.Data.SqlDbType.Int).Value = vdrPortalTransaction.lngenmPortalSubmissionStatus;
                }
                else
                {
                    // A null status is sent as 0, which the procedure treats as whatever status
                    // value 0 means.
                    rcmd.Parameters.Add("@lngenmPortalSubmissionStatus", System.Data.SqlDbType.Int).Value = 0;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnSuccess = false;
                // Rethrowing the variable resets the stack trace to this line; the false
                // assignment is never returned.
                throw SQLExcep;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }

    }
}
