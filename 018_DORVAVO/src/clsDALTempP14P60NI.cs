/*
 * Reads, inserts, updates and deletes TempP14P60NI rows through stored procedures: by primary key,
 * by one of three foreign keys, or for the whole table. Each standalone method gets a connection
 * string from clsConnection, opens its own SqlConnection inside a using block, runs one command
 * and closes the connection. Its bool reports whether anything was found or changed. The insert
 * and update overloads that take a connection and transaction run on the caller's open connection
 * instead, so several writes can share one transaction. Every method catches exceptions and throws
 * them on to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so every call builds its own command and connection and one instance can
    /// serve any number of calls.
    /// </summary>
    public class clsDALTempP14P60NI

    {
        //Read
        #region SelectRow
        public bool SelectRow(int vintPK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // The result starts as true, is replaced by GetConnectionString's result, and
            // afterwards can only be lowered to false. A false from GetConnectionString therefore
            // carries through even when rows are found.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1TempP14P60NI";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                // DataTable.Load adds the reader's rows to whatever the caller's table already
                // holds, so pass an empty table if only this key's row is wanted.
                rdtTempP14P60NI.Load(objCmd.ExecuteReader());
                // The count covers the whole table, not just the rows this call loaded. Example: a
                // table already holding 2 rows, with no match for the key, still gives true, while
                // an empty table with no match gives false.
                if (rdtTempP14P60NI.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                // The connection is closed here on the success path. If an exception is thrown
                // after Open, the using block closes it.
                objCnn.Close();
                }
            }
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion SelectRow
        //Read
        #region SelectRows
        public bool SelectRows(ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // Loads every row the procedure returns. False comes back only when the table is still
            // empty afterwards.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectAllTempP14P60NI";
                objCmd.CommandText = strProcName;
                objCmd.Connection = objCnn;
                objCnn.Open();
                // Rows are appended to any the table already has, so calling this twice on the
                // same table without clearing it duplicates the rows.
                rdtTempP14P60NI.Load(objCmd.ExecuteReader());
                if (rdtTempP14P60NI.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion SelectRows
        //Delete
        #region DeleteRow
        public bool DeleteRow(int vintPK)
        {
            // Deletes the row with the given key. The bool is false when no row was deleted, for
            // example when the key does not exist or the row was already removed.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            int intNbrOfRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1TempP14P60NI";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                // Only an affected-row count of exactly 0 gives false. ExecuteNonQuery returns -1
                // when the procedure reports no count, and that leaves the result true.
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                if (intNbrOfRowsAffected == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion DeleteRow
        //Delete
        #region DeleteRows
        public bool DeleteRows()
        {
            // Empties the table through one procedure call. The result is false when there was
            // nothing to delete, so false here does not mean the call failed.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            int intNbrOfRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllTempP14P60NI";
                objCmd.CommandText = strProcName;
                objCmd.Connection = objCnn;
                objCnn.Open();
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                if (intNbrOfRowsAffected == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion DeleteRows
        //Insert
        #region InsertRow
        public bool InsertRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted)
        {
            // Opens its own connection for a single insert and reports the new key through
            // rintPKRowJustInserted. The bool is not tied to any row count.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            // The parameter helper is created before the try block, so if its constructor throws,
            // the exception leaves this method without passing through the catch blocks below.
            clsDALTempP14P60NIParameter objclsDALTempP14P60NIParameter = new clsDALTempP14P60NIParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertTempP14P60NI";
                objCmd.CommandText = strProcName;
                // The same helper, given Insert instead of Update, builds the parameter set on
                // objCmd before the connection is attached. The order does not matter, since
                // parameters are only sent when the command runs.
                objclsDALTempP14P60NIParameter.SetParameter(ref objCmd, vdrTempP14P60NI, clsEnum.enmSQLOperation.Insert);
                objCmd.Connection = objCnn;
                objCnn.Open();
                // ExecuteScalar returns the first column of the first row. The unboxing cast needs
                // that value to be a boxed Int32: a decimal or long value throws
                // InvalidCastException, and a missing row (null) throws NullReferenceException.
                // rintPKRowJustInserted is assigned only after the cast succeeds, so on any
                // exception the caller's variable keeps its earlier value.
                rintPKRowJustInserted = (int) objCmd.ExecuteScalar();
                objCnn.Close();
                }
            }

            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            // With no count check, this is true after any successful insert unless
            // GetConnectionString returned false.
            return blnRtn;
        }
        #endregion InsertRow
        #region InsertRow
        /// <summary>
        /// Runs the same insert on the caller's connection and transaction. rcnn must already be
        /// open and rtrn must belong to it. This method neither opens, closes, commits nor rolls
        /// back, so whether the insert is kept is up to the caller.
        /// </summary>
        public bool InsertRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strProcName = "";
            clsDALTempP14P60NIParameter objclsDALTempP14P60NIParameter = new clsDALTempP14P60NIParameter();
            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertTempP14P60NI";
                objCmd.CommandText = strProcName;
                objclsDALTempP14P60NIParameter.SetParameter(ref objCmd, vdrTempP14P60NI, clsEnum.enmSQLOperation.Insert);
                objCmd.Connection = rcnn;
                // SqlCommand throws InvalidOperationException when its connection has a pending
                // local transaction that the command is not enlisted in, so this assignment is
                // required whenever rtrn is active.
                objCmd.Transaction = rtrn;
                // The same Int32 cast rule as the standalone insert applies. A failure here leaves
                // the transaction open, and the caller decides whether to roll it back.
                rintPKRowJustInserted = (int) objCmd.ExecuteScalar();
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion InsertRow
        //Update
        #region UpdateRow
        public bool UpdateRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI)
        {
            // Rewrites an existing row through spUpdateTempP14P60NI on a private connection. False
            // means no row matched what the parameters identify.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            int intNbrOfRowsAffected = 0;
            clsDALTempP14P60NIParameter objclsDALTempP14P60NIParameter = new clsDALTempP14P60NIParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateTempP14P60NI";
                objCmd.CommandText = strProcName;
                // Passing Update instead of Insert is the only difference from InsertRow's
                // parameter call. The same helper builds both sets.
                objclsDALTempP14P60NIParameter.SetParameter(ref objCmd, vdrTempP14P60NI, clsEnum.enmSQLOperation.Update);
                objCmd.Connection = objCnn;
                objCnn.Open();
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                // A count of 0 means the row was not found, for example because it was deleted
                // after it was read. A count of -1, which comes back when no count is reported,
                // still gives true.
                if (intNbrOfRowsAffected == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion UpdateRow
        #region UpdateRow
        /// <summary>
        /// Update counterpart of the transactional insert. It uses rcnn and rtrn as given, adds no
        /// connection handling of its own, and leaves commit or rollback to the caller.
        /// </summary>
        public bool UpdateRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strProcName = "";
            int intNbrOfRowsAffected = 0;
            clsDALTempP14P60NIParameter objclsDALTempP14P60NIParameter = new clsDALTempP14P60NIParameter();
            try
            {
                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateTempP14P60NI";
                objCmd.CommandText = strProcName;
                objclsDALTempP14P60NIParameter.SetParameter(ref objCmd, vdrTempP14P60NI, clsEnum.enmSQLOperation.Update);
                objCmd.Connection = rcnn;
                objCmd.Transaction = rtrn;
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                // Unlike the standalone UpdateRow, the result depends only on the affected-row
                // count, because no connection string is fetched here.
                if (intNbrOfRowsAffected == 0)
                {
                    blnRtn = false;
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion UpdateRow
        //Read
        #region SelectByFKEmployee
        public bool SelectByFKEmployee(int vintFK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // Loads every row whose employee foreign key equals vintFK. As with the other loaders,
            // rows are added to the caller's table.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForTempP14P60NIByEmployee";
                objCmd.CommandText = strProcName;
                // All three foreign-key lookups send their key under the same parameter name,
                // @lngFK. Only the procedure name tells employee, company and user apart.
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                rdtTempP14P60NI.Load(objCmd.ExecuteReader());
                // False means the table is empty after the load, whether or not this employee had
                // rows.
                if (rdtTempP14P60NI.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion SelectByFKEmployee
        //Read
        #region SelectByFKCompany
        public bool SelectByFKCompany(int vintFK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // Company counterpart of SelectByFKEmployee, with the same merge-into-table and
            // empty-table-means-false behaviour.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForTempP14P60NIByCompany";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                // The reader is handed straight to Load, so the table's columns and constraints
                // decide how incoming rows fit. Rows matching an existing primary key in the table
                // update it rather than being added twice.
                rdtTempP14P60NI.Load(objCmd.ExecuteReader());
                if (rdtTempP14P60NI.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion SelectByFKCompany
        //Read
        #region SelectByFKUser
        public bool SelectByFKUser(int vintFK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // User counterpart of the foreign-key loaders, using
            // spSelectByFKForTempP14P60NIByUser.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForTempP14P60NIByUser";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                rdtTempP14P60NI.Load(objCmd.ExecuteReader());
                if (rdtTempP14P60NI.Rows.Count == 0)
                {
                    // False here, as in the other loaders, is driven by the table's total row
                    // count after the call.
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion SelectByFKUser
        //Delete
        #region DeleteByFKEmployee
        public bool DeleteByFKEmployee(int vintFK)
        {
            // Removes every row linked to the given employee in one procedure call. It can delete
            // many rows, and false only means none matched.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            int intNbrOfRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForTempP14P60NIByEmployee";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                // The count covers every row the procedure deleted. Example: an employee with 3
                // rows gives 3 and true, and one with none gives 0 and false.
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                if (intNbrOfRowsAffected == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion DeleteByFKEmployee
        //Delete
        #region DeleteByFKCompany
        public bool DeleteByFKCompany(int vintFK)
        {
            // Removes every row linked to the given company. The result follows the same
            // 0-means-false rule as the other deletes.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            int intNbrOfRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                // Foreign-key deletes take their own connection and have no transactional
                // overload, so they cannot join a transaction opened for the insert or update
                // overloads.
                strProcName = "spDeleteByFKForTempP14P60NIByCompany";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                if (intNbrOfRowsAffected == 0)
                {
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            return blnRtn;
        }
        #endregion DeleteByFKCompany
        //Delete
        #region DeleteByFKUser
        public bool DeleteByFKUser(int vintFK)
        {
            // Removes every row linked to the given user, following the same pattern and result
            // rule as the employee and company deletes.
            bool blnRtn = true;
            string strProcName = "";
            string strCnn = "";
            int intNbrOfRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                using (SqlConnection objCnn = new SqlConnection(strCnn))
                {

                SqlCommand objCmd = new SqlCommand();
                objCmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForTempP14P60NIByUser";
                objCmd.CommandText = strProcName;
                objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objCmd.Connection = objCnn;
                objCnn.Open();
                intNbrOfRowsAffected = objCmd.ExecuteNonQuery();
                if (intNbrOfRowsAffected == 0)
                {
                    // As with every delete here, zero affected rows is reported as false rather
                    // than as an exception.
                    blnRtn = false;
                }
                objCnn.Close();
                }
            }
            //This SqlExc falls through.  The exception is intentionally not logged to avoid duplication.
            catch (SqlException SQLExc)
            {
                blnRtn = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }
            // The value that reaches here reflects GetConnectionString and the row count. Any
            // database or other error has already been thrown to the caller.
            return blnRtn;
        }
        #endregion DeleteByFKUser
    }
}
