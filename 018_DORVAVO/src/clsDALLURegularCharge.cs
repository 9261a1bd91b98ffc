/*
 * Gives access to stored procedures over a regular-charge table through methods that return a
 * bool. Two lookups (by name and by a system id), a select by key and a select of all rows load
 * into a typed DataTable that the caller supplies, while delete, insert and update report the rows
 * affected or the new key. Methods that take no connection open their own SqlConnection from
 * clsConnection's string and close it after the command, so these calls are independent of one
 * another. The insert and update overloads with a connection and transaction run inside the
 * caller's transaction and leave opening, committing and closing to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALLURegularCharge
    {
        /// <summary>
        /// Loads the rows spxSelectLURegularChargeByName matches for strName into
        /// rdtLURegularCharge, and returns false when the table holds no rows afterwards. Rows
        /// already in the caller's table count toward that check.
        /// </summary>
        public bool SelectRegularChargeByName(string strName,ref Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnCorrect = true;

            clsConnection objDACConn = new clsConnection();

            string strSQL = "";
            string strConn = "";

            try
            {
                // A false from GetConnectionString is kept in blnCorrect and returned even when
                // the query succeeds, since nothing later sets it back to true.
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectLURegularChargeByName";
                cmm.CommandText = strSQL;

                // The NVarChar parameter has no explicit size, so its size follows the length of
                // strName.
                cmm.Parameters.Add("@strRegularChargeName", System.Data.SqlDbType.NVarChar).Value = strName;

                cmm.Connection = cnn;
                cnn.Open();
                rdtLURegularCharge.Load(cmm.ExecuteReader());
                if (rdtLURegularCharge.Rows.Count == 0)
                {
                    blnCorrect = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }

        public bool SelectRegularChargeBySystemID(int intSystemID, ref Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnCorrect = true;

            clsConnection objDACConn = new clsConnection();

            string strSQL = "";
            string strConn = "";

            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectLURegularChargeBySystemID";
                cmm.CommandText = strSQL;

                cmm.Parameters.Add("@lngenmSystemID", System.Data.SqlDbType.Int).Value = intSystemID;

                cmm.Connection = cnn;
                cnn.Open();
                // Load closes the reader once it has read every row, before the connection is
                // closed below.
                rdtLURegularCharge.Load(cmm.ExecuteReader());
                if (rdtLURegularCharge.Rows.Count == 0)
                {
                    blnCorrect = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }

        /// <summary>
        /// Loads the row with key vintPK through spSelect1LURegularCharge. A key with no row yields
        /// false rather than an exception.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnCorrect = true;

            clsConnection objDACConn = new clsConnection();

            string strSQL = "";
            string strConn = "";
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1LURegularCharge";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmm.Connection = cnn;
                cnn.Open();
                rdtLURegularCharge.Load(cmm.ExecuteReader());
                // Rows.Count includes rows already present, so a table reused from an earlier call
                // makes this check pass even when no row matches vintPK.
                if (rdtLURegularCharge.Rows.Count == 0)
                {
                    blnCorrect = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rdtLURegularCharge.GetErrors();
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }		// SelectRow

        /// <summary>
        /// Loads all rows from spSelectAllLURegularCharge. An empty table returns false, so callers
        /// must read false here as "no charges", not as a failure.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnCorrect = true;

            clsConnection objDACConn = new clsConnection();

            string strSQL = "";
            string strConn = "";
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllLURegularCharge";
                cmm.CommandText = strSQL;

                cmm.Connection = cnn;
                cnn.Open();
                rdtLURegularCharge.Load(cmm.ExecuteReader());
                if (rdtLURegularCharge.Rows.Count == 0)
                {
                    blnCorrect = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rdtLURegularCharge.GetErrors();
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }		// SelectRows

        /// <summary>
        /// Deletes the row with key vintPK, and returns false when spDelete1LURegularCharge affects
        /// zero rows. For example, when the procedure reports row counts, deleting the same key
        /// twice gives true and then false.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {

            bool blnCorrect = true;
            clsConnection objDACConn = new clsConnection();
            string strSQL = "";
            string strConn = "";
            int intRecordAffected = 0;
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1LURegularCharge";
                cmm.CommandText = strSQL;

                cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmm.Connection = cnn;
                cnn.Open();
                intRecordAffected = cmm.ExecuteNonQuery();
                if (intRecordAffected == 0)
                {
                    blnCorrect = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }
            return blnCorrect;
        }		// DeleteRow

        /// <summary>
        /// Clears the table through spDeleteAllLURegularCharge. On a table that is already empty,
        /// zero rows are affected and the result is false.
        /// </summary>
        public bool DeleteRows()
        {

            bool blnCorrect = true;
            clsConnection objDACConn = new clsConnection();
            string strSQL = "";
            string strConn = "";
            int intRecordAffected = 0;
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllLURegularCharge";
                cmm.CommandText = strSQL;

                cmm.Connection = cnn;
                cnn.Open();
                intRecordAffected = cmm.ExecuteNonQuery();
                // Only a count of exactly zero is treated as failure. The value -1, which
                // ExecuteNonQuery returns when the procedure turns row counts off, passes as
                // success.
                if (intRecordAffected == 0)
                {
                    blnCorrect = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }
            return blnCorrect;
        }		// DeleteRows

        /// <summary>
        /// Inserts the row through spInsertLURegularCharge on its own connection. The
        /// clsDALLURegularChargeParameter helper is called with the Insert operation to put the
        /// row's values on the command before it runs.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref int rintPKRowJustInserted)
        {
            bool blnCorrect = true;
            clsConnection objDACConn = new clsConnection();
            string strSQL = "";
            string strConn = "";
            clsDALLURegularChargeParameter objParam = new clsDALLURegularChargeParameter();
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertLURegularCharge";
                cmm.CommandText = strSQL;

                objParam.SetParameter(ref cmm,
                                vdrLURegularCharge, clsEnum.enmSQLOperation.Insert);

                cmm.Connection = cnn;
                cnn.Open();
                // The first column of the procedure's first result row must be a boxed Int32. A
                // missing row, or a key of another numeric type, makes this cast throw, and
                // rintPKRowJustInserted then keeps its previous value.
                rintPKRowJustInserted = (Int32)cmm.ExecuteScalar();
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }
            return blnCorrect;
        }		// InsertRow

        /// <summary>
        /// Inserts on the caller's connection and transaction: rcnn must be open and rtrn must have
        /// been begun on it. The method only executes the command, so commit, rollback and closing
        /// stay with the caller. If it throws, the transaction is still there for the caller to
        /// roll back.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref int rintPKRowJustInserted,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnCorrect = true;
            string strSQL = "";
            clsDALLURegularChargeParameter objParam = new clsDALLURegularChargeParameter();
            try
            {
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertLURegularCharge";
                cmm.CommandText = strSQL;

                objParam.SetParameter(ref cmm,
                                vdrLURegularCharge, clsEnum.enmSQLOperation.Insert);

                // Both assignments are needed, because a command on a connection with an active
                // transaction fails unless its Transaction property is set to that transaction.
                cmm.Connection = rcnn;
                cmm.Transaction = rtrn;
                rintPKRowJustInserted = (Int32)cmm.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }
            return blnCorrect;
        }		// InsertRow

        /// <summary>
        /// Updates the stored row from the row's values through spUpdateLURegularCharge on its own
        /// connection. Zero rows affected gives false, while a row count of -1 counts as success.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge)
        {
            bool blnCorrect = true;
            clsConnection objDACConn = new clsConnection();
            string strSQL = "";
            string strConn = "";
            int intRecordAffected = 0;
            clsDALLURegularChargeParameter objParam = new clsDALLURegularChargeParameter();
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateLURegularCharge";
                cmm.CommandText = strSQL;
                objParam.SetParameter(ref cmm,
                                vdrLURegularCharge, clsEnum.enmSQLOperation.Update);

                cmm.Connection = cnn;
                cnn.Open();
                intRecordAffected = cmm.ExecuteNonQuery();
                if (intRecordAffected == 0)
                {
                    blnCorrect = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnCorrect = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnCorrect = false;
                throw ex;
            }
            return blnCorrect;
        }		// UpdateRow

        /// <summary>
        /// Runs the update on the caller's rcnn and rtrn. A false result leaves the transaction
        /// open, so the caller chooses whether to commit other work or roll back.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnCorrect = true;
            string strSQL = "";
            int intRecordAffected = 0;
            clsDALLURegularChargeParameter objParam = new clsDALLURegularChargeParameter();
            try
            {
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateLURegularCharge";
                cmm.CommandText = strSQL;
                objParam.SetParameter(ref cmm,
                                vdrLURegularCharge, clsEnum.enmSQLOperation.Update);

                cmm.Connection = rcnn;
                cmm.Transaction = rtrn;
                intRecordAffected = cmm.ExecuteNonQuery();
                if (intRecordAffected == 0)
                {
                    blnCorrect = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnCorrect = false;
                // A bare throw passes the caught exception on with its original stack trace, so
                // the caller sees where in SqlClient or the parameter helper it arose.
                throw;
            }
            catch (Exception)
            {
                blnCorrect = false;
                throw;
            }
            return blnCorrect;
        }		// UpdateRow
    }
}
