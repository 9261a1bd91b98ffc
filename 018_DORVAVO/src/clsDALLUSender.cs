/*
 * Runs the stored procedures behind the LUSender table: look up rows by sender text, select one or
 * all, delete one or all, insert and update. Most methods get a connection string from
 * clsConnection, open their own SqlConnection inside a using block, run one procedure and turn the
 * outcome into a bool. The Insert and Update overloads that take a connection and a transaction
 * run on the caller's objects instead and leave opening, committing and closing to the caller.
 * Selects fill a typed table that the caller supplies, and inserts and updates take their
 * parameters from clsDALLUSenderParameter. Every catch rethrows, so database errors reach the
 * caller as exceptions.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALLUSender
    {
        /// <summary>
        /// Loads the rows that spxSelectLUSenderPKFromSender returns for a sender string into the
        /// caller's table. The result is true only when GetConnectionString reported true and the
        /// table holds at least one row afterwards. A false with no exception therefore means no
        /// match (or a false from the connection lookup), not a database error.
        /// </summary>
        public bool SelectPKFromSender(ref dstLUSender.tblLUSenderDataTable rdtLUSender,
            string vstrSender)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // The success flag starts from GetConnectionString's result. A false here reaches
                // the return value, and the connection is still attempted with whatever string
                // came back.
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "[spxSelectLUSenderPKFromSender]";
                cmd.CommandText = strSQLQuery;
                // No size is given, so SqlClient sizes the NVarChar parameter from the string's
                // length. A null vstrSender leaves Value null, which SqlClient treats as a
                // parameter that was not supplied rather than as SQL NULL.
                cmd.Parameters.Add("@strSender", System.Data.SqlDbType.NVarChar).Value = vstrSender;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds to whatever the table already holds, merging by primary key
                // where one is defined. The emptiness test below therefore counts earlier rows
                // too, so a caller that wants only this lookup's result should pass an empty
                // table.
                rdtLUSender.Load(cmd.ExecuteReader());
                if (rdtLUSender.Rows.Count == 0)
                { flgSuccessful = false; }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Fetches a single row by primary key through spSelect1LUSender. An unknown key yields
        /// zero rows and so returns false rather than throwing.
        /// </summary>
        public bool SelectRow(int vintPK,
            ref dstLUSender.tblLUSenderDataTable rdtLUSender)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spSelect1LUSender";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtLUSender.Load(cmd.ExecuteReader());
                if (rdtLUSender.Rows.Count == 0)
                { flgSuccessful = false; }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Loads the whole LUSender table through spSelectAllLUSender. If the table is empty, this
        /// returns false even though nothing failed.
        /// </summary>
        public bool SelectRows(ref dstLUSender.tblLUSenderDataTable rdtLUSender)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spSelectAllLUSender";
                cmd.CommandText = strSQLQuery;
                cmd.Connection = cnn;
                cnn.Open();
                rdtLUSender.Load(cmd.ExecuteReader());
                if (rdtLUSender.Rows.Count == 0)
                { flgSuccessful = false; }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Deletes one row by key. Only a count of exactly 0 sets false. Any other count leaves the
        /// flag as it was, including the -1 that SqlClient returns when the procedure runs with SET
        /// NOCOUNT ON.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spDelete1LUSender";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // For a stored procedure, the count is the total of rows touched by its
                // statements, so it can exceed 1 if the procedure writes more than one row.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                { flgSuccessful = false; }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Runs spDeleteAllLUSender with no parameters. Clearing a table that is already empty
        /// affects 0 rows and returns false, so false here is not an error signal.
        /// </summary>
        public bool DeleteRows()
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spDeleteAllLUSender";
                cmd.CommandText = strSQLQuery;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                { flgSuccessful = false; }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Inserts a row and hands back its new key through rintPKRowJustInserted. There is no
        /// row-count test: the return value is just GetConnectionString's result, and a failed
        /// insert shows up as an exception.
        /// </summary>
        public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender,
            ref int rintPKRowJustInserted)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            clsDALLUSenderParameter objDALLUSenderParameter = new clsDALLUSenderParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spInsertLUSender";
                cmd.CommandText = strSQLQuery;
                objDALLUSenderParameter.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row. A null there, such as
                // when no result set is returned, makes this unboxing cast throw, and so does a
                // boxed value of another numeric type, such as decimal. When the cast throws,
                // rintPKRowJustInserted keeps the caller's value.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Performs the same insert on the caller's connection inside the caller's transaction, so
        /// it commits or rolls back together with the caller's other work. Nothing here opens,
        /// closes, commits or disposes these objects. rcnn must already be open and rtrn must
        /// belong to it, or SqlClient refuses to run the command.
        /// </summary>
        public bool InsertRow(dstLUSender.tblLUSenderRow vdrLUSender,
            ref int rintPKRowJustInserted,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            clsDALLUSenderParameter objDALLUSenderParameter = new clsDALLUSenderParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spInsertLUSender";
                cmd.CommandText = strSQLQuery;
                objDALLUSenderParameter.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires cmd.Transaction to be set when the connection has a pending
                // local transaction. Without this line, ExecuteScalar throws instead of joining
                // the transaction.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Updates one row through spUpdateLUSender on its own connection, with parameters built
        /// for the Update operation. It returns false when the procedure reports 0 rows affected,
        /// for example when nothing matched the row sent.
        /// </summary>
        public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            int intRowsAffected = 0;
            clsDALLUSenderParameter objDALLUSenderParameter = new clsDALLUSenderParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLQuery = "spUpdateLUSender";
                cmd.CommandText = strSQLQuery;
                objDALLUSenderParameter.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                { flgSuccessful = false; }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Runs the same update and count test on rcnn within rtrn. A false return rolls nothing
        /// back: the caller decides whether to commit or roll back the transaction.
        /// </summary>
        public bool UpdateRow(dstLUSender.tblLUSenderRow vdrLUSender,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            int intRowsAffected = 0;
            clsDALLUSenderParameter objDALLUSenderParameter = new clsDALLUSenderParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spUpdateLUSender";
                cmd.CommandText = strSQLQuery;
                objDALLUSenderParameter.SetParameter(ref cmd, vdrLUSender, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                { flgSuccessful = false; }
            }
            catch (SqlException exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            catch (Exception exc)
            {
                flgSuccessful = false;
                throw exc;
            }
            return flgSuccessful;
        }
    }
}
