/*
 * Reads and writes LUTaxYear records through stored procedures, all in one pattern. Standalone
 * methods get a connection string from clsConnection and open and close their own SqlConnection,
 * while the overloads taking a connection and transaction run inside the caller's transaction
 * without opening or ending it. Selects load a caller-supplied typed tblLUTaxYear table and return
 * false when it ends up empty; deletes and updates return false on zero affected rows; inserts
 * pass the new key back through a ref parameter. Row values reach the insert and update procedures
 * through clsDALLUTaxYearParameter.SetParameter, and every caught exception is rethrown after
 * blnSuccess is set false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no state; each method creates its own command, and the standalone ones their own
    /// connection.
    /// </summary>
    public class clsDALLUTaxYear
    {
        /// <summary>
        /// Finds records by their tax-year text with spxSelectLUTaxYearPKFromTaxYear and loads them
        /// into rdtLUTaxYear; true only when the table has rows after loading and the
        /// connection-string lookup succeeded.
        /// </summary>
        public bool SelectPKFromTaxYear(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear, string vstrTaxYear)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                // The connection-string flag seeds blnSuccess, so a false here becomes the return
                // value even if the query finds rows.
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                // The square brackets are SQL Server identifier delimiters and are accepted in a
                // stored-procedure CommandText, unlike the unbracketed names used elsewhere in
                // this class, which work the same way.
                strStoredProcedureName = "[spxSelectLUTaxYearPKFromTaxYear]";
                cmd.CommandText = strStoredProcedureName;

                // No size is set, so SqlClient sizes the NVarChar parameter from the string's
                // length; a null vstrTaxYear is not sent as SQL NULL (that needs DBNull.Value), so
                // the procedure sees the parameter as not supplied.
                cmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = vstrTaxYear;


                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                // Load merges into rows already in rdtLUTaxYear, so pass an empty table if the row
                // count should reflect only this lookup.
                rdtLUTaxYear.Load(cmd.ExecuteReader());
                // e.g. a tax-year text with no matching record leaves an empty table and returns
                // false without any exception.
                if (rdtLUTaxYear.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Reads one record by primary key with spSelect1LUTaxYear; false when nothing was loaded
        /// into an empty table.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spSelect1LUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                // The int key is sent as @lngPK, the name both the single-row select and
                // single-row delete procedures expect here.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                rdtLUTaxYear.Load(cmd.ExecuteReader());
                if (rdtLUTaxYear.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Loads all records from spSelectAllLUTaxYear; an empty source gives false, not an
        /// exception.
        /// </summary>
        public bool SelectRows(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spSelectAllLUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                rdtLUTaxYear.Load(cmd.ExecuteReader());
                if (rdtLUTaxYear.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Deletes one record by key via spDelete1LUTaxYear; a key with no record gives 0 affected
        /// rows and a false return.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            int intNumberOfAffectedRows = 0;
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spDelete1LUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // Only a count of exactly 0 is failure; the -1 returned when the procedure runs
                // with SET NOCOUNT ON is taken as success.
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Deletes every record via spDeleteAllLUTaxYear; false just means there was nothing to
        /// delete.
        /// </summary>
        public bool DeleteRows()
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            int intNumberOfAffectedRows = 0;
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spDeleteAllLUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;
                cnn.Open();
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Inserts the row with spInsertLUTaxYear on its own connection and passes the new key back
        /// through rintPKRowJustInserted; no affected-row check is made.
        /// </summary>
        public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref int rintPKRowJustInserted)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            clsDALLUTaxYearParameter clsDALLUTaxYearParameter = new clsDALLUTaxYearParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spInsertLUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                // The Insert flag selects the insert parameter set; UpdateRow passes Update to the
                // same helper.
                clsDALLUTaxYearParameter.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // The procedure's first returned column must be a boxed int; null or another type
                // such as decimal makes the cast throw, leaving rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Insert inside the caller's transaction: rcnn must already be open and rtrn started on
        /// it; the method never opens, commits, rolls back or closes them.
        /// </summary>
        public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            clsDALLUTaxYearParameter clsDALLUTaxYearParameter = new clsDALLUTaxYearParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spInsertLUTaxYear";
                cmd.CommandText = strStoredProcedureName;

		clsDALLUTaxYearParameter.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // Without this assignment SqlClient throws InvalidOperationException, since a
                // command on a connection with a pending local transaction must be enlisted in it.
                cmd.Transaction = rtrn;
                // The new key is only durable once the caller commits rtrn.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Updates the record from the row via spUpdateLUTaxYear on its own connection; false when
        /// zero rows were affected.
        /// </summary>
        public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            int intNumberOfAffectedRows = 0;
            clsDALLUTaxYearParameter clsDALLUTaxYearParameter = new clsDALLUTaxYearParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection
                cnn = new SqlConnection(strConnectionString);
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spUpdateLUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                // The Update flag makes the helper build the update parameter set instead of the
                // insert one.
                clsDALLUTaxYearParameter.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update: runs on the caller's open connection and transaction and returns
        /// false on zero affected rows, leaving the caller to decide whether to commit or roll
        /// back.
        /// </summary>
        public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            int intNumberOfAffectedRows = 0;
            clsDALLUTaxYearParameter clsDALLUTaxYearParameter = new clsDALLUTaxYearParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                SqlCommand
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spUpdateLUTaxYear";
                cmd.CommandText = strStoredProcedureName;

                clsDALLUTaxYearParameter.SetParameter(ref cmd, vdrLUTaxYear, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                // Enlists the command in the caller's transaction so its change commits or rolls
                // back with the others.
                cmd.Transaction = rtrn;
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                // Rethrown so a failed update inside the transaction reaches the caller, who can
                // then roll back rtrn.
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }
    }
}
