/*
 * Copies the columns of a selection key row into named parameters on a SqlCommand that the caller
 * has already built for a stored procedure call. The operation flag decides whether the primary
 * key is included: only Update adds @lngPK, so any other operation sends just the three data
 * columns. Database nulls in the row are sent as 0 rather than DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    class clsDALSelectionKeyParameter
    {
        #region SqlParameters

        /// <summary>
        /// Adds parameters to the command passed by ref and returns true once all of them are in.
        /// Every exception is rethrown, so false never reaches the caller.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool e = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrSelectionKey.lngPKSelectionKey;
                }

                // IsNull looks the column up by name, so these strings must match the dataset's
                // column names. Example: lngFKUser null and lngID 42 give @lngFKUser = 0 and
                // @lngID = 42.
                if (vdrSelectionKey.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrSelectionKey.lngFKUser;
                }

                if (vdrSelectionKey.IsNull("lngID"))
                {
                    rcmd.Parameters.Add("@lngID", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngID", SqlDbType.Int).Value = vdrSelectionKey.lngID;
                }

                if (vdrSelectionKey.IsNull("lngenmOperation"))
                {
                    rcmd.Parameters.Add("@lngenmOperation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmOperation", SqlDbType.Int).Value = vdrSelectionKey.lngenmOperation;
                }

            }
            catch (SqlException se)
            {
                e = false;
                throw se;
            }
            catch (Exception ex)
            {
                e = false;
                throw ex;
            }

            return e;
        }

        #endregion
    }
}
