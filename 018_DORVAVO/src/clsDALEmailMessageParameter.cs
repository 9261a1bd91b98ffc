using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Sets parameters into SqlCommand objects for clsDALEmailMessage
    /// </summary>
    class clsDALEmailMessageParameter
    {
        #region Public Methods
        /// <summary>
        /// Sets parameters for the command for the EmailMessage dataset table (tblEmailMessage)
        /// </summary>
        /// <param name="rcmd">Command object to fill with parameters</param>
        /// <param name="vdrEmailMessage">EmailMessage row to set parameters from</param>
        /// <param name="venmSQLOperation">Current SQL operation for parameters</param>
        /// <returns>True if no exception filling parameters, otherwise false</returns>
        public bool SetParameter(ref SqlCommand rcmd, dstEmailMessage.tblEmailMessageRow vdrEmailMessage,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag only ever reaches the caller as true. Any failure is rethrown, so callers
            // see errors as exceptions, not as a false result.
            bool blnReturn = true;

            try
            {
                //Update specific parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates carry the key, so the insert command text must not reference
                    // @lngPK. An update needs a key in the row, because it is read without an
                    // IsNull check.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmailMessage.lngPKEmailMessage;
                }

                //Add remaining parameters for update and insert commands
                //------------------------- SET PARAMATERS -------------------------------
                if (vdrEmailMessage.IsNull("strSubject"))
                {
                    // IsNull is tested first because the typed row property throws on a null
                    // column. A null subject is stored as an empty string, never as DBNull.
                    rcmd.Parameters.Add("@strSubject", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubject", SqlDbType.NVarChar).Value = vdrEmailMessage.strSubject;
                }
                if (vdrEmailMessage.IsNull("strMessage"))
                {
                    // Unlike the other text fields, the message is sent as VarChar. It therefore
                    // travels as non-Unicode text, and characters outside the server code page may
                    // not survive.
                    rcmd.Parameters.Add("@strMessage", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strMessage", SqlDbType.VarChar).Value = vdrEmailMessage.strMessage;
                }
                if (vdrEmailMessage.IsNull("strName"))
                {
                    // A null name is stored as an empty string and comes back as "" rather than
                    // null.
                    rcmd.Parameters.Add("@strName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vdrEmailMessage.strName;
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
