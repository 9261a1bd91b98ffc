/*
 * Reads and writes period-month rows through stored procedures, one procedure per operation, using
 * a typed dataset table or row. Each method without a connection argument gets the connection
 * string from clsConnection, opens its own SqlConnection, runs one command and closes it. The
 * overloads taking rcnn and rtrn instead enlist the command in the caller's open connection and
 * transaction, and they neither open nor close it. Insert and update commands receive their
 * parameters from clsDALPeriodMonthParameter.SetParameter. Every method returns false when no rows
 * come back or none are affected, and it rethrows any exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    #region Classes...clsDALPeriodMonth
    public class clsDALPeriodMonth
    {
        #region Methods...public

        #region SelectRow...
        /// <summary>
        /// Loads the row with primary key vintPK into rdtPeriodMonth and returns false if the table
        /// ends up empty.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            // Boolean.TrueString equals "True", so this starts true and is then replaced by the
            // connection-string result.
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                // The result of GetConnectionString becomes the return value. The method carries
                // on either way, so a false here is still returned even when rows load.
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spSelect1PeriodMonth";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                // DataTable.Load adds the reader's rows to any rows already in the table. The
                // count check below counts all of them, so pass an empty table if the result
                // should reflect only this query.
                rdtPeriodMonth.Load(objsqlCommand.ExecuteReader());

                // An empty table means no row matched, for example a key of 0 with no such record.
                // That gives false, not an exception.
                if (rdtPeriodMonth.Rows.Count == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region SelectRows...
        /// <summary>
        /// Loads every period-month row into rdtPeriodMonth. It returns false when the table is
        /// still empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spSelectAllPeriodMonth";
                objsqlCommand.CommandText = strQuery;


                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                rdtPeriodMonth.Load(objsqlCommand.ExecuteReader());

                if (rdtPeriodMonth.Rows.Count == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region DeleteRow...
        /// <summary>
        /// Deletes the row with key vintPK. It returns false when the procedure reports that no row
        /// was affected.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spDelete1PeriodMonth";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                // ExecuteNonQuery returns the affected-row count. SQL Server reports -1 when
                // counts are suppressed, and -1 is not 0, so that case counts as success.
                intRowAffected = objsqlCommand.ExecuteNonQuery();

                // Zero affected rows means no row had that key. The method returns false rather
                // than throwing.
                if (intRowAffected == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region DeleteRows...
        /// <summary>
        /// Runs the delete-all procedure. If the table was already empty, zero rows are affected
        /// and false is returned.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spDeleteAllPeriodMonth";
                objsqlCommand.CommandText = strQuery;


                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                intRowAffected = objsqlCommand.ExecuteNonQuery();

                if (intRowAffected == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region InsertRow...
        /// <summary>
        /// Inserts one row on its own connection and writes the new key to rintPKRowJustInserted.
        /// There is no row-count check, so the return value is just the connection-string result.
        /// </summary>
        public bool InsertRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";

            clsDALPeriodMonthParameter objclsDALPeriodMonthParameter = new clsDALPeriodMonthParameter();

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spInsertPeriodMonth";
                objsqlCommand.CommandText = strQuery;
                // Insert mode omits the @lngPK parameter. The procedure therefore receives only
                // the data columns.
                objclsDALPeriodMonthParameter.SetParameter(ref objsqlCommand, vdrPeriodMonth, clsEnum.enmSQLOperation.Insert);
                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                // ExecuteScalar returns the first column of the first row, and the cast requires
                // it to be a boxed int. A null result or another numeric type makes the unboxing
                // throw, and the catch blocks rethrow it.
                rintPKRowJustInserted = (int)objsqlCommand.ExecuteScalar();
                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        /// <summary>
        /// Transactional insert. rcnn must already be open and rtrn must belong to it. Commit or
        /// rollback is left to the caller. The return value is always true unless something throws.
        /// </summary>
        public bool InsertRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";

            clsDALPeriodMonthParameter objclsDALPeriodMonthParameter = new clsDALPeriodMonthParameter();

            try
            {
                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spInsertPeriodMonth";
                objsqlCommand.CommandText = strQuery;
                objclsDALPeriodMonthParameter.SetParameter(ref objsqlCommand, vdrPeriodMonth, clsEnum.enmSQLOperation.Insert);
                // The command is tied to both the caller's connection and transaction. SqlCommand
                // refuses to run on a connection with a pending transaction unless Transaction is
                // set.
                objsqlCommand.Connection = rcnn;
                objsqlCommand.Transaction = rtrn;

                rintPKRowJustInserted = (int)objsqlCommand.ExecuteScalar();

            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region UpdateRow...
        /// <summary>
        /// Updates one row on its own connection. It returns false when no row with the row's key
        /// was changed.
        /// </summary>
        public bool UpdateRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            int intRowAffected = 0;

            clsDALPeriodMonthParameter objclsDALPeriodMonthParameter = new clsDALPeriodMonthParameter();

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spUpdatePeriodMonth";
                objsqlCommand.CommandText = strQuery;
                // Update mode also adds @lngPK from the row, so the procedure can find the record
                // to change.
                objclsDALPeriodMonthParameter.SetParameter(ref objsqlCommand, vdrPeriodMonth, clsEnum.enmSQLOperation.Update);
                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                intRowAffected = objsqlCommand.ExecuteNonQuery();

                if (intRowAffected == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        /// <summary>
        /// Transactional update on the caller's open connection and transaction. The connection is
        /// not closed here, so later commands in the same transaction can reuse it.
        /// </summary>
        public bool UpdateRow(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            int intRowAffected = 0;

            clsDALPeriodMonthParameter objclsDALPeriodMonthParameter = new clsDALPeriodMonthParameter();

            try
            {
                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spUpdatePeriodMonth";
                objsqlCommand.CommandText = strQuery;
                objclsDALPeriodMonthParameter.SetParameter(ref objsqlCommand, vdrPeriodMonth, clsEnum.enmSQLOperation.Update);
                objsqlCommand.Connection = rcnn;
                objsqlCommand.Transaction = rtrn;

                // Zero affected rows gives false. The transaction stays open for the caller to
                // decide whether to roll back.
                intRowAffected = objsqlCommand.ExecuteNonQuery();

                if (intRowAffected == 0)
                {
                    blnSuccessfulOperation = false;
                }

            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region SelectByFKLUTaxYear...
        /// <summary>
        /// Loads all period-month rows whose foreign key equals vintFK. It returns false when the
        /// table is empty afterwards, under the same append rule as SelectRow.
        /// </summary>
        public bool SelectByFKLUTaxYear(int vintFK, ref dstPeriodMonth.tblPeriodMonthDataTable rdtPeriodMonth)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spSelectByFKForPeriodMonthByLUTaxYear";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                rdtPeriodMonth.Load(objsqlCommand.ExecuteReader());

                if (rdtPeriodMonth.Rows.Count == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region DeleteByFKLUTaxYear...
        /// <summary>
        /// Deletes every period-month row linked to foreign key vintFK. It returns false when none
        /// existed.
        /// </summary>
        public bool DeleteByFKLUTaxYear(int vintFK)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;

                strQuery = "spDeleteByFKForPeriodMonthByLUTaxYear";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                intRowAffected = objsqlCommand.ExecuteNonQuery();

                if (intRowAffected == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #endregion
    }
    #endregion
}
