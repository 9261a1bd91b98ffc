/*
 * Reads and writes EmployeeSharedPL rows through stored procedures, one method per procedure. Most
 * methods get a connection string from clsConnection.GetConnectionString, open their own
 * SqlConnection, run a single command and close it. The InsertRow and UpdateRow overloads that
 * take rcnn and rtrn instead run on the caller's open connection inside the caller's transaction,
 * leaving open, commit, rollback and close to the caller. Insert and update parameters are filled
 * by clsDALEmployeeSharedPLParameter.SetParameter, while selects and deletes pass one integer,
 * @lngPK or @lngFK. Each method returns a bool saying whether rows were found or affected, and
 * rethrows any exception it catches.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    public class clsDALEmployeeSharedPL   
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table and returns true when the
        /// table holds at least one row afterwards. DataTable.Load adds to rows already present, so
        /// a table passed in non-empty gives true even when the key does not exist; pass an empty
        /// table to test for existence.
        /// </summary>
        public bool SelectRow(Int32 vintPK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFound = true;
            string strProcName = "";
            string strConnection = "";
            try
            {
                clsConnection ocn = new clsConnection();
                // The bool from GetConnectionString seeds the result and is later only ever set to
                // false, so a false here stays false even when rows then load.
                blnFound = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1EmployeeSharedPL";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // The table is filled straight from the reader; the count check below looks at the
                // whole table, not just at what this call added.
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }
            return blnFound;
        }

        /// <summary>
        /// Fills the caller's table with every row the select-all procedure returns. For example,
        /// an empty table passed in and an empty database table give false, which is a normal
        /// result and not an error.
        /// </summary>
        public bool SelectRows(ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFound = true;
            string strProcName = "";
            string strConnection = "";
            try
            {
                clsConnection ocn = new clsConnection();
                blnFound = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectAllEmployeeSharedPL";
                cmd.CommandText = strProcName;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }
            return blnFound;
        }

        /// <summary>
        /// Deletes the row with key vintPK and returns whether the procedure reports any affected
        /// rows. For example, DeleteRow(42) for a key that no longer exists returns false without
        /// throwing.
        /// </summary>
        public bool DeleteRow(Int32 vintPK)
        {
            bool blnDeletedRows = true;
            string strProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                blnDeletedRows = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1EmployeeSharedPL";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the row count reported by the procedure; only 0 turns
                // the result to false.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnDeletedRows = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
               blnDeletedRows = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnDeletedRows = false;
                throw (ex);
            }
            return blnDeletedRows;
        }

        /// <summary>
        /// Removes all rows through the delete-all procedure. When the table is already empty the
        /// count is 0 and the result is false, so false here does not mean failure.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnDeletedRows = true;
            string strProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                blnDeletedRows = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllEmployeeSharedPL";
                cmd.CommandText = strProcName;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnDeletedRows = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
               blnDeletedRows = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnDeletedRows = false;
                throw (ex);
            }
            return blnDeletedRows;
        }

        /// <summary>
        /// Inserts the row on a private connection and writes the new key into
        /// rintPKRowJustInserted. The result is the connection-string flag; no row count is
        /// checked, because the returned key is the sign that the insert ran.
        /// </summary>
        public bool InsertRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref int rintPKRowJustInserted)
        {
            bool blnInserted = true;
            string strProcName = "";
            string strConnection = "";
            clsDALEmployeeSharedPLParameter ParamList = new clsDALEmployeeSharedPLParameter();
            try
            {
                clsConnection ocn = new clsConnection();
                blnInserted = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertEmployeeSharedPL";
                cmd.CommandText = strProcName;                
                // Passing Insert makes SetParameter add the insert parameter set to cmd; this has
                // to happen before the command is executed.
                ParamList.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row as an object. The cast
                // needs the procedure to return an int there. No row (null) or another numeric
                // type such as decimal makes the cast throw, and rintPKRowJustInserted keeps its
                // old value.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnInserted = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnInserted = false;
                throw (ex);
            }
            return blnInserted;
        }

        /// <summary>
        /// Same insert, but run on rcnn inside rtrn so it commits or rolls back with the caller's
        /// other work. rcnn must already be open and rtrn must belong to it. Nothing is opened,
        /// committed or closed here.
        /// </summary>
        public bool InsertRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnInserted = true;
            string strProcName = "";
            
            clsDALEmployeeSharedPLParameter ParamList = new clsDALEmployeeSharedPLParameter();
            try
            {
                
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertEmployeeSharedPL";
                cmd.CommandText = strProcName;                
                ParamList.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending transaction
                // unless the command's Transaction is that same transaction, so this assignment is
                // required.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                
            }
            catch (SqlException sqlex)
            {
                blnInserted = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnInserted = false;
                throw (ex);
            }
            return blnInserted;
        }

        /// <summary>
        /// Updates the stored row that matches vdrEmployeeSharedPL on a private connection. It
        /// returns false when the procedure reports zero affected rows, for example when the row's
        /// key no longer matches any row.
        /// </summary>
        public bool UpdateRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL)
        {
            bool blnUpdatedRows = true;
            string strProcName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;
            clsDALEmployeeSharedPLParameter ParamList = new clsDALEmployeeSharedPLParameter();
            try
            {
                clsConnection ocn = new clsConnection();
                blnUpdatedRows = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateEmployeeSharedPL";
                cmd.CommandText = strProcName;
                // Passing Update makes SetParameter add the update parameter set, which identifies
                // the target row.
                ParamList.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnUpdatedRows = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnUpdatedRows = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnUpdatedRows = false;
                throw (ex);
            }
            return blnUpdatedRows;
        }

        /// <summary>
        /// Transactional form of UpdateRow with the same row-count rule. A false result does not
        /// undo earlier work in rtrn; the caller decides whether to commit or roll back.
        /// </summary>
        public bool UpdateRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnUpdatedRows = true;
            string strProcName = "";
            int intRowsAffected = 0;
            clsDALEmployeeSharedPLParameter ParamList = new clsDALEmployeeSharedPLParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateEmployeeSharedPL";
                cmd.CommandText = strProcName;
                ParamList.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                // A zero count changes only the return value; the transaction stays pending either
                // way.
                if (intRowsAffected == 0)
                {
                    blnUpdatedRows = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnUpdatedRows = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnUpdatedRows = false;
                throw (ex);
            }
            return blnUpdatedRows;
        }

        /// <summary>
        /// Loads every row whose employee foreign key equals vintFK. Several rows may match, and
        /// they are added to any rows the table already holds, so true means the table is
        /// non-empty, not that a match was found.
        /// </summary>
        public bool SelectByFKEmployee(System.Int32 vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFound = true;
            string strProcName = "";
            string strConnection = "";
            try
            {
                clsConnection ocn = new clsConnection();
                blnFound = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForEmployeeSharedPLByEmployee";
                cmd.CommandText = strProcName;
                // All three foreign-key selects and deletes use the one parameter name @lngFK;
                // which column it filters on is decided by the procedure named above.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }
            return blnFound;
        }

        /// <summary>
        /// Same as SelectByFKEmployee, but filters on the partner-details foreign key through its
        /// own procedure.
        /// </summary>
        public bool SelectByFKPartnerDetails(System.Int32 vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFound = true;
            string strProcName = "";
            string strConnection = "";
            try
            {
                clsConnection ocn = new clsConnection();
                blnFound = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForEmployeeSharedPLByPartnerDetails";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }
            return blnFound;
        }

        /// <summary>
        /// Same pattern again, filtering on the RTI-log foreign key.
        /// </summary>
        public bool SelectByFKRTILog(System.Int32 vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFound = true;
            string strProcName = "";
            string strConnection = "";
            try
            {
                clsConnection ocn = new clsConnection();
                blnFound = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForEmployeeSharedPLByRTILog";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }
            return blnFound;
        }                

        /// <summary>
        /// Deletes every row tied to employee vintFK in one call. intRowsAffected counts all of
        /// them, so for three matching rows it is 3 and the result is true, and for none it is 0
        /// and the result is false.
        /// </summary>
        public bool DeleteByFKEmployee(System.Int32 vintFK)
        {
            bool blnDeleted = true;
            string strProcName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                blnDeleted = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForEmployeeSharedPLByEmployee";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The count comes from the procedure, so it reflects whatever rows that procedure
                // reports, not a count made here.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnDeleted = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnDeleted = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw (ex);
            }
            return blnDeleted;   
        }
        /// <summary>
        /// Deletes all rows tied to the partner-details key vintFK. False means none matched, which
        /// is not an error.
        /// </summary>
        public bool DeleteByFKPartnerDetails(System.Int32 vintFK)
        {
            bool blnDeleted = true;
            string strProcName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                blnDeleted = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForEmployeeSharedPLByPartnerDetails";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnDeleted = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnDeleted = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw (ex);
            }
            return blnDeleted;   
        }
        /// <summary>
        /// Deletes all rows tied to the RTI-log key vintFK, with the same zero-rows-gives-false
        /// rule as the other foreign-key deletes.
        /// </summary>
        public bool DeleteByFKRTILog(System.Int32 vintFK)
        {
            bool blnDeleted = true;
            string strProcName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection ocn = new clsConnection();
                blnDeleted = ocn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForEmployeeSharedPLByRTILog";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Each call opens and closes its own connection, so these deletes are not grouped
                // in a transaction with any other call.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnDeleted = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlex)
            {
                blnDeleted = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw (ex);
            }
            return blnDeleted;   
        }
    }
}
