/*
 * Reads, inserts, updates and deletes resource-schedule records through stored procedures, one per
 * operation, moving rows between those procedures and a typed DataTable. Each call without a
 * connection argument takes a connection string from clsConnection, opens its own SqlConnection
 * and closes it in a finally block once the command has run. The insert and update overloads that
 * take a connection and transaction instead run on the caller's open connection inside the
 * caller's transaction, leaving opening, committing and closing to the caller. Parameter values
 * for inserts and updates come from clsDALResourceScheduleParameter. A false result comes from
 * GetConnectionString or from finding or affecting no rows; errors are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Keeps no fields, so each method call stands alone and one instance can serve any number of
    /// calls.
    /// </summary>
    public class clsDALResourceSchedule
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK and returns true when the
        /// table then holds rows. The count includes rows already in the table, so pass an empty
        /// table when the result must mean the key was found.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The result starts as GetConnectionString's return value; the later checks only
                // ever set it to false, so a false here carries through even when rows load.
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spSelect1ResourceSchedule";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    // Load reads the whole first result set into rdtResourceSchedule, adding to
                    // any rows it already holds.
                    rdtResourceSchedule.Load(cmd.ExecuteReader());
                    // Zero rows is reported as false rather than thrown, so callers must check the
                    // return value to tell not found from success.
                    if (rdtResourceSchedule.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    // Closing in finally releases the connection even when ExecuteReader or Load
                    // throws.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnResult = false;
                // Both catch blocks rethrow, so errors reach the caller as exceptions and a false
                // return only ever comes from the checks inside the try.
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
        /// Loads every resource schedule through spSelectAllResourceSchedule; an empty database
        /// table gives false with no exception.
        /// </summary>
        public bool SelectRows(ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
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
                strCommandText = "spSelectAllResourceSchedule";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    rdtResourceSchedule.Load(cmd.ExecuteReader());
                    if (rdtResourceSchedule.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Deletes the row with key vintPK and returns false when the procedure affected no rows,
        /// for example when no row has that key.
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
                strCommandText = "spDelete1ResourceSchedule";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    // ExecuteNonQuery returns the number of rows affected; if the procedure
                    // suppresses row counts it returns -1, which is not 0 and so still counts as
                    // success.
                    vintResult = cmd.ExecuteNonQuery();
                    if (vintResult == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Removes every resource schedule; on an already empty table 0 rows are affected and the
        /// method returns false, which does not signal an error.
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
                strCommandText = "spDeleteAllResourceSchedule";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    vintResult = cmd.ExecuteNonQuery();
                    if (vintResult == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Inserts one row on a connection of its own and writes the key the procedure returns into
        /// rintPKRowJustInserted; parameters come from the helper called with Insert.
        /// </summary>
        public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            clsDALResourceScheduleParameter objParams = new clsDALResourceScheduleParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spInsertResourceSchedule";
                cmd.CommandText = strCommandText;
                // Parameters are set from the row before the connection is opened, so an error
                // while building them happens with no connection open.
                objParams.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    // ExecuteScalar returns the first column of the first row, so
                    // spInsertResourceSchedule must select the new key as an int; a null, a DBNull
                    // or a value of another numeric type makes this cast throw.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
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
        /// Runs the same insert on the caller's connection and transaction so several writes can
        /// commit or roll back together; rcnn must already be open with rtrn begun on it, and this
        /// method neither commits nor closes anything.
        /// </summary>
        public bool InsertRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strCommandText = "";
            clsDALResourceScheduleParameter objParams = new clsDALResourceScheduleParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spInsertResourceSchedule";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires a command on a connection with an active local transaction to
                // carry that transaction; leaving it unset makes execution throw.
                cmd.Transaction = rtrn;
                // There is no row check here: success returns true and any failure arrives as an
                // exception, leaving rollback to the caller.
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
        /// Updates the row identified by its key, using parameters built by the helper in Update
        /// mode, and returns false when no row matched.
        /// </summary>
        public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule)
        {
            bool blnResult = true;
            string strCommandText = "";
            string strCnn = "";
            int vintResult = 0;
            clsDALResourceScheduleParameter objParams = new clsDALResourceScheduleParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spUpdateResourceSchedule";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    // An affected count of 0 is returned as false, not thrown; a caller that
                    // treats it as an error must check the result.
                    vintResult = cmd.ExecuteNonQuery();
                    if (vintResult == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Transactional update: a false result leaves rtrn open and uncommitted, so the caller
        /// decides whether 0 affected rows should roll back the other work in the transaction.
        /// </summary>
        public bool UpdateRow(dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strCommandText = "";            
            int vintResult = 0;
            clsDALResourceScheduleParameter objParams = new clsDALResourceScheduleParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spUpdateResourceSchedule";
                cmd.CommandText = strCommandText;
                objParams.SetParameter(ref cmd, vdrResourceSchedule, clsEnum.enmSQLOperation.Update);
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
        /// Loads the schedules whose user foreign key equals vintFK through
        /// spSelectByFKForResourceScheduleByUser; a user with no schedules adds no rows and gives
        /// false.
        /// </summary>
        public bool SelectByFKUser(int vintFK, ref dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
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
                strCommandText = "spSelectByFKForResourceScheduleByUser";
                cmd.CommandText = strCommandText;
                // The procedure filters on @lngFK, so vintFK must be a user key, not a schedule
                // key.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    rdtResourceSchedule.Load(cmd.ExecuteReader());
                    if (rdtResourceSchedule.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Deletes all schedules of one user in a single call; the affected count may be greater
        /// than 1, and only 0 gives false.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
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
                strCommandText = "spDeleteByFKForResourceScheduleByUser";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    vintResult = cmd.ExecuteNonQuery();
                    if (vintResult == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
    }
}
