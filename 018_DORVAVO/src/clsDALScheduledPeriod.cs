/*
 * Gives scheduled-period records stored-procedure access for reading, writing and deleting, each
 * operation mapped to its own procedure and to a typed tblScheduledPeriod DataTable. Methods
 * without a connection argument build their connection from clsConnection's string, open it just
 * before executing and close it after the result is read. The transactional insert and update
 * overloads borrow the caller's open connection and transaction instead. Periods link to resource
 * schedules through the foreign key sent as @lngFK, so the periods of one schedule can be read or
 * removed together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Keeps no fields, so every call builds and discards its own command and connection.
    /// </summary>
    public class clsDALScheduledPeriod
    {
        /// <summary>
        /// Fills the caller's table with the period whose key is vintPK; true means the table holds
        /// at least one row afterwards, counting rows that were there before the call.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // GetConnectionString fills strCnn through its ref argument, and its bool becomes
                // the starting result, which the checks below can only lower to false.
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spSelect1ScheduledPeriod";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                // Load consumes the reader's first result set into rdtScheduledPeriod, adding its
                // rows to those already present.
                rdtScheduledPeriod.Load(cmd.ExecuteReader());
                if (rdtScheduledPeriod.Rows.Count == 0)
                {
                    blnResult = false;
                }
                // Closing after Load leaves the loaded rows in place, since the DataTable keeps
                // them once read.
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                // Errors are rethrown, so callers see not found as false and database errors as
                // exceptions.
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Reads every scheduled period with spSelectAllScheduledPeriod; an empty result returns
        /// false rather than throwing.
        /// </summary>
        public bool SelectRows(ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spSelectAllScheduledPeriod";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;

                cnn.Open();
                rdtScheduledPeriod.Load(cmd.ExecuteReader());
                if (rdtScheduledPeriod.Rows.Count == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Removes the period with key vintPK; returns false when no row had that key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            int vintResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spDelete1ScheduledPeriod";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                // The affected-row count decides the result: for example a count of 1 gives true
                // and 0 gives false.
                vintResult = cmd.ExecuteNonQuery();
                if (vintResult == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Clears all scheduled periods; a table that was already empty yields 0 affected rows and
        /// so false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            int vintResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spDeleteAllScheduledPeriod";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;

                cnn.Open();
                vintResult = cmd.ExecuteNonQuery();
                if (vintResult == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Inserts one period on a new connection and returns the key the procedure gives back
        /// through rintPKRowJustInserted, taking parameter values from
        /// clsDALScheduledPeriodParameter in Insert mode.
        /// </summary>
        public bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            clsDALScheduledPeriodParameter objParams = new clsDALScheduledPeriodParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spInsertScheduledPeriod";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;

                cnn.Open();
                // The cast unboxes ExecuteScalar's object, so the procedure's first column must be
                // an int; a returned 42 sets rintPKRowJustInserted to 42, while a DBNull or a
                // decimal throws InvalidCastException.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Transactional insert: no connection is opened or closed here, rcnn must already be open
        /// with rtrn begun on it, and committing or rolling back stays with the caller.
        /// </summary>
        public bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strCommandText = "";
            clsDALScheduledPeriodParameter objParams = new clsDALScheduledPeriodParameter();

            try
            {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spInsertScheduledPeriod";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // Binding rtrn is required; SqlClient refuses to run a command without it on a
                // connection that has a pending local transaction.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Writes the row's values over the stored period it identifies, using parameters built in
        /// Update mode, and returns false if no row was affected.
        /// </summary>
        public bool UpdateRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            int vintResult = 0;
            clsDALScheduledPeriodParameter objParams = new clsDALScheduledPeriodParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spUpdateScheduledPeriod";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;

                cnn.Open();
                // A result of -1, which SQL Server gives when row counts are switched off, is not
                // 0 and is treated as success.
                vintResult = cmd.ExecuteNonQuery();
                if (vintResult == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Update inside the caller's transaction; a false result leaves rtrn untouched, so the
        /// caller must decide whether to roll back.
        /// </summary>
        public bool UpdateRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strCommandText = "";
            int vintResult = 0;
            clsDALScheduledPeriodParameter objParams = new clsDALScheduledPeriodParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spUpdateScheduledPeriod";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrScheduledPeriod, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                vintResult = cmd.ExecuteNonQuery();
                if (vintResult == 0)
                {
                    blnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Loads the periods belonging to the resource schedule whose key is vintFK, so a schedule
        /// key read through clsDALResourceSchedule can be passed straight in; false when that
        /// schedule has no periods.
        /// </summary>
        public bool SelectByFKResourceSchedule(int vintFK, ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spSelectByFKForScheduledPeriodByResourceSchedule";
                cmd.CommandText = strCommandText;
                // The filter is sent as @lngFK; passing a period key here would select by the
                // wrong column.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                rdtScheduledPeriod.Load(cmd.ExecuteReader());
                if (rdtScheduledPeriod.Rows.Count == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
        /// <summary>
        /// Deletes all periods of one resource schedule in one call; for example a schedule with 3
        /// periods gives an affected count of 3 and true, and one with none gives 0 and false.
        /// </summary>
        public bool DeleteByFKResourceSchedule(int vintFK)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            int vintResult = 0;

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spDeleteByFKForScheduledPeriodByResourceSchedule";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                vintResult = cmd.ExecuteNonQuery();
                if (vintResult == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                throw err;
            }
            catch (Exception err)
            {
                blnResult = false;
                throw err;
            }
            return blnResult;
        }
    }
}
