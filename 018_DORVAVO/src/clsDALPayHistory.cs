/*
 * Runs the stored procedures behind the PayHistory table. These cover selects by key, all rows,
 * employee key, latest for an employee, employee and start date, and pay-frequency key. They also
 * cover inserts, updates, deletes by key, all rows or foreign key, and a bulk standard-hours
 * update for a company and pay frequency. Except for the two transactional overloads, each method
 * gets a connection string from clsConnection, builds its command, and opens a new SqlConnection
 * disposed by using(cnn). Results are loaded into a typed table the caller passes in, while writes
 * are judged by their affected-row count. Catches rethrow, so errors arrive as exceptions and a
 * false return means an empty result or zero rows.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALPayHistory
    {
        /// <summary>
        /// Loads the rows that spxSelectMostRecentByFKForPayHistoryByEmployee returns for one
        /// employee key. How many rows come back, and what counts as most recent, is decided inside
        /// the procedure. An employee with no pay history leaves the table empty and returns false.
        /// </summary>
        public bool SelectMostRecentByFKEmployee(int vintFK,
            ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                // The connection is created here but only comes under using(cnn) below. It is
                // opened inside that block, so the open connection is disposed even if the reader
                // or Load throws.
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spxSelectMostRecentByFKForPayHistoryByEmployee";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // Load adds rows to anything already in the caller's table, so a reused table
                    // makes the emptiness test below count old rows as well.
                    rdtPayHistory.Load(cmd.ExecuteReader());
                    if (rdtPayHistory.Rows.Count == 0)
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

        public bool SelectRowsByFKEmployeeAndDate(int vintFK, DateTime vdtmStartDate,
            ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spxSelectPayHistoryByFKEmployeeAndStartDate";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                // SqlDbType.DateTime covers 1753-01-01 to 9999-12-31. An unset default(DateTime),
                // which is year 1, fails with an overflow when the command executes, so it is
                // rethrown as an exception rather than matching nothing.
                cmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = vdtmStartDate;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPayHistory.Load(cmd.ExecuteReader());
                    if (rdtPayHistory.Rows.Count == 0)
                    { flgSuccessful = false; }
                    cnn.Close();
                }
            }
            catch (SqlException)
            {
                flgSuccessful = false;
                // A bare throw rethrows the caught exception with its original stack trace.
                throw;
            }
            catch (Exception)
            {
                flgSuccessful = false;
                throw;
            }
            return flgSuccessful;
        }

        /// <summary>
        /// Runs spxUpdateStdHoursByCompany for one company and pay-frequency pair, setting standard
        /// hours on however many rows the procedure touches. The count comes back through
        /// intRowsAffected and also drives the bool. For example, 12 rows updated gives 12 and
        /// true, assuming the connection lookup succeeded, while no matching rows gives 0 and
        /// false.
        /// </summary>
        public bool UpdateStdHoursByCompany(int lngFKCompany,
            int lngFKLUPayFrequency,
            float dblStdHours,
            ref int intRowsAffected)
        { 
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spxUpdateStdHoursByCompany";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = lngFKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = lngFKLUPayFrequency;
                // dblStdHours is a 32-bit float, but SqlDbType.Float is SQL Server's 64-bit float,
                // so the value is widened on the way. 37.5 arrives exactly, but 37.3 arrives as
                // about 37.2999992370605.
                cmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = dblStdHours;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // intRowsAffected is assigned only when ExecuteNonQuery returns. If it throws,
                    // the caller's variable keeps its earlier value. A -1 from a procedure with
                    // row counts suppressed is passed back and treated as success.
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
        /// Fetches one PayHistory row by primary key through spSelect1PayHistory. An unknown key
        /// gives an empty table and false.
        /// </summary>
        public bool SelectRow(int vintPK,
            ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spSelect1PayHistory";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPayHistory.Load(cmd.ExecuteReader());
                    if (rdtPayHistory.Rows.Count == 0)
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
        /// Loads every PayHistory row in one call through spSelectAllPayHistory. An empty table
        /// returns false.
        /// </summary>
        public bool SelectRows(ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spSelectAllPayHistory";
                cmd.CommandText = strSQLQuery;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPayHistory.Load(cmd.ExecuteReader());
                    if (rdtPayHistory.Rows.Count == 0)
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
        /// Deletes one row by key. Deleting the same key twice returns true then false, because the
        /// second call affects 0 rows.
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
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spDelete1PayHistory";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                using (cnn)
                {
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
        /// Clears the PayHistory table through spDeleteAllPayHistory. Nothing is checked before the
        /// call. A table that is already empty reports 0 rows and returns false.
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
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spDeleteAllPayHistory";
                cmd.CommandText = strSQLQuery;
                cmd.Connection = cnn;
                using (cnn)
                {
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
        /// Inserts a row on its own connection and returns the new key through
        /// rintPKRowJustInserted. No row count is checked, so the bool is simply
        /// GetConnectionString's result when no exception occurs.
        /// </summary>
        public bool InsertRow(dstPayHistory.tblPayHistoryRow vdrPayHistory,
            ref int rintPKRowJustInserted)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            clsDALPayHistoryParameter objDALPayHistoryParameter = new clsDALPayHistoryParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spInsertPayHistory";
                cmd.CommandText = strSQLQuery;
                // The parameter helper gets the Insert operation flag, which is what separates
                // this parameter set from the one UpdateRow builds from the same helper.
                objDALPayHistoryParameter.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // The key must come back as a boxed int in the first column of the first row.
                    // A procedure that returned SCOPE_IDENTITY() directly would deliver a decimal,
                    // and this cast would throw.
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
        /// Runs the same insert on the caller's open connection and transaction, so the new row
        /// stays uncommitted until the caller commits rtrn. Nothing here opens, closes or disposes
        /// rcnn or rtrn.
        /// </summary>
        public bool InsertRow(dstPayHistory.tblPayHistoryRow vdrPayHistory,
            ref int rintPKRowJustInserted,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            clsDALPayHistoryParameter objDALPayHistoryParameter = new clsDALPayHistoryParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spInsertPayHistory";
                cmd.CommandText = strSQLQuery;
                objDALPayHistoryParameter.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // Without this assignment, SqlClient refuses to run a command on a connection that
                // has a pending local transaction.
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
        /// Updates one row through spUpdatePayHistory on a fresh connection. It returns false when
        /// the procedure reports 0 rows affected, for instance when the row it was given matches
        /// nothing.
        /// </summary>
        public bool UpdateRow(dstPayHistory.tblPayHistoryRow vdrPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            int intRowsAffected = 0;
            clsDALPayHistoryParameter objDALPayHistoryParameter = new clsDALPayHistoryParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLQuery = "spUpdatePayHistory";
                cmd.CommandText = strSQLQuery;
                // The row's values become parameters through clsDALPayHistoryParameter with the
                // Update flag, so the parameter set can differ from the insert's.
                objDALPayHistoryParameter.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                using (cnn)
                {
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
        /// Runs the same update inside the caller's transaction. A false return, from 0 rows
        /// affected, does not roll anything back: the caller decides whether to commit or roll back
        /// rtrn.
        /// </summary>
        public bool UpdateRow(dstPayHistory.tblPayHistoryRow vdrPayHistory,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            int intRowsAffected = 0;
            clsDALPayHistoryParameter objDALPayHistoryParameter = new clsDALPayHistoryParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spUpdatePayHistory";
                cmd.CommandText = strSQLQuery;
                objDALPayHistoryParameter.SetParameter(ref cmd, vdrPayHistory, clsEnum.enmSQLOperation.Update);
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

        /// <summary>
        /// Loads all pay-history rows for one employee key, with no date filter and no most-recent
        /// selection. An employee with none returns false.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK,
            ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spSelectByFKForPayHistoryByEmployee";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPayHistory.Load(cmd.ExecuteReader());
                    if (rdtPayHistory.Rows.Count == 0)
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
        /// Loads the pay-history rows linked to one pay-frequency key. A frequency with no rows
        /// returns false.
        /// </summary>
        public bool SelectByFKPayFrequency(int vintFK,
            ref dstPayHistory.tblPayHistoryDataTable rdtPayHistory)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spSelectByFKForPayHistoryByPayFrequency";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPayHistory.Load(cmd.ExecuteReader());
                    if (rdtPayHistory.Rows.Count == 0)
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
        /// Deletes every pay-history row for one employee key in a single procedure call, so the
        /// count can be well above 1. An employee with no history affects 0 rows and returns false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spDeleteByFKForPayHistoryByEmployee";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn)
                {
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
        /// Deletes the pay-history rows tied to one pay-frequency key. A frequency nothing refers
        /// to affects 0 rows and returns false, not an exception.
        /// </summary>
        public bool DeleteByFKPayFrequency(int vintFK)
        {
            bool flgSuccessful = true;
            string strSQLQuery = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccessful = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLQuery = "spDeleteByFKForPayHistoryByPayFrequency";
                cmd.CommandText = strSQLQuery;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn)
                {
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
    }
}
