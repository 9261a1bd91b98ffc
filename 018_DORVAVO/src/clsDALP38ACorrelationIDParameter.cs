using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills stored-procedure parameters from a correlation ID row. Each parameter name must match
    /// the one the procedure declares.
    /// </summary>
    class clsDALP38ACorrelationIDParameter
    {
        /// <summary>
        /// Adds parameters to rcmd without clearing the collection first, so calling it twice on
        /// one command duplicates the names.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag is returned true unless an exception occurs, and exceptions are rethrown
            // anyway.
            bool blnSuccessFlag = true;

            try
            {
                // Set the parameter collection before each use

                // Primary key will be auto-generated as a result of insert, do NOT insert it as a parameter
                // When performing an update, add primary key to collection
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates send @lngPK. Insert procedures must not expect it, because the
                    // database generates the key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP38ACorrelationID.lngPKP38ACorrelationID;
                }

                // Check for DBNULL and other error conditions

                // EOYP38ACORRELEATIONID can be null in DB so we will handle if null
                if (vdrP38ACorrelationID.IsNull("strEOYP38ACorreleationID"))
                {
                    // A null column is sent as an empty string, so the stored value cannot be told
                    // apart from a real empty ID.
                    rcmd.Parameters.Add("@strEOYP38ACorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP38ACorreleationID", SqlDbType.NVarChar).Value = vdrP38ACorrelationID.strEOYP38ACorreleationID;
                }

                // EOYP38ASTATUS can be null in DB so we will handle if null
                if (vdrP38ACorrelationID.IsNull("strEOYP38AStatus"))
                {
                    // A null status is likewise stored as an empty string.
                    rcmd.Parameters.Add("@strEOYP38AStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP38AStatus", SqlDbType.NVarChar).Value = vdrP38ACorrelationID.strEOYP38AStatus;
                }

                // EOYP38AERROR can be null in DB so we will handle if null
                if (vdrP38ACorrelationID.IsNull("strEOYP38AError"))
                {
                    // A null error text is stored as an empty string.
                    rcmd.Parameters.Add("@strEOYP38AError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP38AError", SqlDbType.NVarChar).Value = vdrP38ACorrelationID.strEOYP38AError;
                }
                // IsNull is checked first because reading a null typed column throws.
                if (vdrP38ACorrelationID.IsNull("blnBlank"))
                {
                    // A null flag is sent as false.
                    rcmd.Parameters.Add("@blnBlank", SqlDbType.Bit).Value = false;
                }
                else
                {
                    // A non-null value is passed through as a bit.
                    rcmd.Parameters.Add("@blnBlank", SqlDbType.Bit).Value = vdrP38ACorrelationID.blnBlank;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Any error in reading the typed row ends up here.
                blnSuccessFlag = false;
                throw ex;
            }
            // Returns true whenever the method completes.
            return blnSuccessFlag;
        }
    }
}
