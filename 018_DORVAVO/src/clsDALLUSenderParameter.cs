using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Sets parameters into SqlCommand objects for clsDALLUSender
    /// </summary>
    class clsDALLUSenderParameter
    {
        #region Public Methods
        /// <summary>
        /// Sets parameters for the command for the LUSender dataset table (tblLUSender)
        /// </summary>
        /// <param name="rcmd">Command object to fill with parameters</param>
        /// <param name="vdrLUSender">LUSender row to set parameters from</param>
        /// <param name="venmSQLOperation">Current SQL operation for parameters</param>
        /// <returns>True if no exception filling parameters, otherwise false</returns>
        public bool SetParameter(ref SqlCommand rcmd, dstLUSender.tblLUSenderRow vdrLUSender,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag only ever reaches the caller as true. Any failure is rethrown, so callers
            // see errors as exceptions, not as false.
            bool blnReturn = true;

            try
            {
                //Update specific parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates carry the key, so the insert command text must not reference
                    // @lngPK. An update needs a key in the row, because the key is read without an
                    // IsNull check.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUSender.lngPKLUSender;
                }

                //Add remaining parameters for update and insert commands
                //------------------------- SET PARAMATERS -------------------------------
                if (vdrLUSender.IsNull("lngSortOrder"))
                {
                    // IsNull is tested first because the typed row property throws on a null
                    // column. A null sort order is stored as 0.
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUSender.lngSortOrder;
                }
                if (vdrLUSender.IsNull("strSender"))
                {
                    // A null sender is stored as an empty string and comes back as "" rather than
                    // null.
                    rcmd.Parameters.Add("@strSender", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSender", SqlDbType.NVarChar).Value = vdrLUSender.strSender;
                }
                //------------------------------------------------------------------------
            }
            catch (SqlException sqe)
            {
                blnReturn = false;
                throw sqe;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        #endregion Public Methods

    }
}
