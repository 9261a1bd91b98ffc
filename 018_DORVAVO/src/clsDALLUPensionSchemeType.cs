/*
 * Wraps a set of stored procedures over one lookup table behind methods that return a bool. Reads
 * load rows into a typed DataTable that the caller supplies, while deletes, inserts and updates
 * report the rows affected or the new key. Each method without connection parameters builds its
 * own SqlConnection from the string clsConnection supplies, opens it just before executing and
 * closes it after, so these calls share no state and can run in any order. The insert and update
 * overloads that take a connection and transaction instead run on the caller's open connection, so
 * several writes can commit or roll back together. A false result means nothing matched or nothing
 * changed, and exceptions are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALLUPensionSchemeType
    {
        /// <summary>
        /// Loads the rows that spxSelectLUPensionSchemeTypePKFromPensionSchemeType returns for
        /// vstrPensionSchemeType into rdtLUPensionSchemeType, and returns false when the table
        /// holds no rows afterwards.
        /// </summary>
        public bool SelectPKFromPensionSchemeType(ref Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType, string vstrPensionSchemeType)
        {
            bool blnCorrect = true;

            clsConnection objDACConn = new clsConnection();

            string strSQL = "";
            string strConn = "";

            try
            {
                // The connection-string result seeds blnCorrect, and later steps only ever set it
                // to false, so a false here is still returned even when the query finds rows.
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "[spxSelectLUPensionSchemeTypePKFromPensionSchemeType]";
                cmm.CommandText = strSQL;

                // No size is given for the NVarChar parameter, so SqlClient takes its size from
                // the length of the value passed.
                cmm.Parameters.Add("@strPensionSchemeType", System.Data.SqlDbType.NVarChar).Value = vstrPensionSchemeType;

                cmm.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // merging on the primary key if one is set, and closes the reader once it has read
                // all rows.
                rdtLUPensionSchemeType.Load(cmm.ExecuteReader());
                // The count includes rows the caller's table held before the call, so pass an
                // empty table if this check is to mean that the query found nothing.
                if (rdtLUPensionSchemeType.Rows.Count == 0)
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
        /// Loads the single row whose key equals vintPK through spSelect1LUPensionSchemeType. A key
        /// with no row gives false rather than an exception.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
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
                strSQL = "spSelect1LUPensionSchemeType";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmm.Connection = cnn;
                cnn.Open();
                rdtLUPensionSchemeType.Load(cmm.ExecuteReader());
                if (rdtLUPensionSchemeType.Rows.Count == 0)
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
                rdtLUPensionSchemeType.GetErrors();
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }		// SelectRow

        /// <summary>
        /// Loads every row that spSelectAllLUPensionSchemeType returns. An empty lookup table gives
        /// false, not an error.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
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
                strSQL = "spSelectAllLUPensionSchemeType";
                cmm.CommandText = strSQL;

                cmm.Connection = cnn;
                cnn.Open();
                rdtLUPensionSchemeType.Load(cmm.ExecuteReader());
                if (rdtLUPensionSchemeType.Rows.Count == 0)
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
                rdtLUPensionSchemeType.GetErrors();
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }		// SelectRows

        /// <summary>
        /// Deletes the row with key vintPK through spDelete1LUPensionSchemeType, and returns false
        /// when the procedure reports zero rows affected, as for a key that no longer exists.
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
                strSQL = "spDelete1LUPensionSchemeType";
                cmm.CommandText = strSQL;

                cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmm.Connection = cnn;
                cnn.Open();
                intRecordAffected = cmm.ExecuteNonQuery();
                // Only exactly zero counts as failure. If the procedure turns row counts off,
                // ExecuteNonQuery returns -1 and the method returns true whether or not a row was
                // removed.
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
        /// Runs spDeleteAllLUPensionSchemeType with no parameters. On a table that is already
        /// empty, zero rows are affected, so the result is false.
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
                strSQL = "spDeleteAllLUPensionSchemeType";
                cmm.CommandText = strSQL;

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
        }		// DeleteRows

        /// <summary>
        /// Inserts the row's values through spInsertLUPensionSchemeType on a connection of its own,
        /// and hands back the new key in rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted)
        {
            bool blnCorrect = true;
            clsConnection objDACConn = new clsConnection();
            string strSQL = "";
            string strConn = "";
            clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertLUPensionSchemeType";
                cmm.CommandText = strSQL;

                // The parameters come from the row through the helper, called with the Insert
                // operation value. They must be on the command before it executes below.
                objParam.SetParameter(ref cmm,
                                vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Insert);

                cmm.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row the procedure selects,
                // and that value must be a boxed Int32. If no row comes back, the null cannot be
                // unboxed and the cast throws. A bigint or decimal key, for example one from
                // SCOPE_IDENTITY(), throws InvalidCastException, and rintPKRowJustInserted is then
                // left unchanged.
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
        /// Does the same insert on the caller's connection and transaction. rcnn must already be
        /// open and rtrn must have been begun on it. This method never opens, closes, commits or
        /// rolls back, so the caller decides the outcome.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnCorrect = true;
            string strSQL = "";
            clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
            try
            {
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertLUPensionSchemeType";
                cmm.CommandText = strSQL;

                objParam.SetParameter(ref cmm,
                                vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Insert);

                cmm.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending transaction
                // unless that transaction is assigned to the command here.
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
        /// Updates the stored row from the row's values through spUpdateLUPensionSchemeType on its
        /// own connection, and returns false when the procedure reports that no row changed.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType)
        {
            bool blnCorrect = true;
            clsConnection objDACConn = new clsConnection();
            string strSQL = "";
            string strConn = "";
            int intRecordAffected = 0;
            clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
            try
            {
                blnCorrect = objDACConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateLUPensionSchemeType";
                cmm.CommandText = strSQL;
                objParam.SetParameter(ref cmm,
                                vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Update);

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
        /// Runs the update on rcnn inside rtrn, which the caller opens and then commits or rolls
        /// back. A false result does not undo anything already done in the transaction.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnCorrect = true;
            string strSQL = "";
            int intRecordAffected = 0;
            clsDALLUPensionSchemeTypeParameter objParam = new clsDALLUPensionSchemeTypeParameter();
            try
            {
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateLUPensionSchemeType";
                cmm.CommandText = strSQL;
                objParam.SetParameter(ref cmm,
                                vdrLUPensionSchemeType, clsEnum.enmSQLOperation.Update);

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
                // A bare throw rethrows the same exception object with its original stack trace
                // intact.
                throw;
            }
            catch (Exception)
            {
                blnCorrect = false;
                throw;
            }
            return blnCorrect;
        }		// UpdateRow

        //SelectByEnumlngenm()
        public bool SelectByEnumlngenm(int venm, ref Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
        {
            // Loads the rows that spSelectByEnumForLUPensionSchemeTypeBylngenm returns for venm,
            // sent as the Int parameter @lngenm, and returns false when the table is empty
            // afterwards.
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
                strSQL = "spSelectByEnumForLUPensionSchemeTypeBylngenm";
                cmm.CommandText = strSQL;

                cmm.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;

                cmm.Connection = cnn;
                cnn.Open();
                rdtLUPensionSchemeType.Load(cmm.ExecuteReader());
                if (rdtLUPensionSchemeType.Rows.Count == 0)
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
                rdtLUPensionSchemeType.GetErrors();
                blnCorrect = false;
                throw ex;
            }

            return blnCorrect;
        }
    }
}
