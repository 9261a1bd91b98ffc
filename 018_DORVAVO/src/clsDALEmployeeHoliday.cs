/*
 * Reads and writes employee-holiday rows through one stored procedure per operation, following the
 * same pattern as the company-link data class but with a single employee foreign key. Methods
 * without connection arguments get a connection string from clsConnection, open a SqlConnection in
 * a using block, run one command and close it. The insert and update overloads that take a
 * connection and transaction run on the caller's instead. Insert and update build their parameters
 * through clsDALEmployeeHolidayParameter. The bool is false for an empty table after a select or a
 * zero count after a delete or update, and exceptions are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALEmployeeHoliday
    {   
        /// <summary>
        /// Loads the holiday row whose key equals vintPK into the caller's typed table. The table
        /// is filled in place and never reassigned, despite ref.
        /// </summary>
        public bool SelectRow(
            int vintPK, ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";

            try
            {
                clsConnection objConn = new clsConnection();
                // GetConnectionString fills strConnString and also supplies the starting result.
                // Nothing later sets the result back to true, so a false from it carries through
                // to the return.
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spSelect1EmployeeHoliday";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                    = vintPK;
                cmd.Connection = cnn;
                cnn.Open();

                // Rows already in the table stay and merge with the loaded ones. A table handed in
                // with 2 rows therefore returns true even when vintPK matches nothing.
                rdtEmployeeHoliday.Load(cmd.ExecuteReader());

                if (rdtEmployeeHoliday.Rows.Count == 0)
                {
                    blnHasData = false;
                }
                // Close runs only on the success path. When the reader or Load throws, the
                // using block disposes the connection before the catch blocks rethrow.
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                // The exception is rethrown to the caller. A false return arises only from the
                // connection-string result or the empty-table check.
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }        

        /// <summary>
        /// Loads the output of the all-rows procedure, which takes no parameters, into the caller's
        /// table.
        /// </summary>
        public bool SelectRows(
            ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";

            try
            {
                clsConnection objConn = new clsConnection();
                // Only the bool is read from clsConnection's result here; an empty or unusable
                // string surfaces later as an exception from the SqlConnection constructor or
                // Open.
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spSelectAllEmployeeHoliday";
                cmd.CommandText = strStoredProc;
                cmd.Connection = cnn;
                cnn.Open();

                rdtEmployeeHoliday.Load(cmd.ExecuteReader());

                if (rdtEmployeeHoliday.Rows.Count == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }        

        /// <summary>
        /// Deletes by key. A key that matches nothing gives a count of 0 and a false result without
        /// an exception.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";
            int intRowsAffected = 0;
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spDelete1EmployeeHoliday";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                    = vintPK;
                cmd.Connection = cnn;
                cnn.Open(); 
                
                // Only a count of exactly 0 means false. A -1, which ExecuteNonQuery returns when
                // the procedure suppresses row counts, is reported as true.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }
        
        
        /// <summary>
        /// Deletes every holiday row through a parameterless procedure. Calling it on an empty
        /// table returns false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";
            int intRowsAffected = 0;
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spDeleteAllEmployeeHoliday";
                cmd.CommandText = strStoredProc;
                cmd.Connection = cnn;
                cnn.Open(); 
                
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }

        /// <summary>
        /// Inserts one holiday row on its own connection and returns the new key through
        /// rintPKRowJustInserted. The returned bool carries only the connection-string result.
        /// </summary>
        public bool InsertRow(
            dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday,
            ref int rintPKRowJustInserted)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";

            clsDALEmployeeHolidayParameter objParameter
                = new clsDALEmployeeHolidayParameter();
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spInsertEmployeeHoliday";
                cmd.CommandText = strStoredProc;
                // The Insert operation tells the parameter class to leave @lngPK out of the
                // command.
                objParameter.SetParameter(
                    ref cmd, vdrEmployeeHoliday, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();

                // The unboxing cast needs an int in the first column of the first row. A null
                // result, or a value of another numeric type, makes it throw, and no key is
                // written to rintPKRowJustInserted.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }

        /// <summary>
        /// Transactional insert: the caller supplies an open connection with a begun transaction
        /// and owns commit, rollback and closing. This overload only builds and executes the
        /// command.
        /// </summary>
        public bool InsertRow(
            dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday            
            , ref int rintPKRowJustInserted
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            bool blnHasData = true;
            string strStoredProc = "";

            clsDALEmployeeHolidayParameter objParameter = new clsDALEmployeeHolidayParameter();
            
            try
            {
                /* begin code tran */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spInsertEmployeeHoliday";
                cmd.CommandText = strStoredProc;
                objParameter.SetParameter(
                    ref cmd, vdrEmployeeHoliday, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // Enlists the command in the caller's transaction. SqlClient rejects a command run
                // on a connection with a pending local transaction unless this property is set to
                // that transaction.
                cmd.Transaction = rtrn;
                // There is no open or close here, so the connection stays as the caller left it,
                // ready for further commands in the same transaction.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
              
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }

        /// <summary>
        /// Updates the row whose key comes from the row itself, through SetParameter's Update
        /// branch. Returns false when no row matched.
        /// </summary>
        public bool UpdateRow(
            dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";
            int introwsaffected = 0;

            clsDALEmployeeHolidayParameter objParameter
                = new clsDALEmployeeHolidayParameter();
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spUpdateEmployeeHoliday";
                cmd.CommandText = strStoredProc;
                objParameter.SetParameter(
                    ref cmd, vdrEmployeeHoliday, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();

                // The count comes from the update procedure. As with the deletes, only 0 becomes
                // false.
                introwsaffected = cmd.ExecuteNonQuery();
                if (introwsaffected == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }

        /// <summary>
        /// Transactional update with the same zero-count rule. A false here leaves the transaction
        /// open, and the caller decides whether to roll it back.
        /// </summary>
        public bool UpdateRow(
            dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            int introwsaffected = 0;

            clsDALEmployeeHolidayParameter objParameter = new clsDALEmployeeHolidayParameter();
            
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spUpdateEmployeeHoliday";
                cmd.CommandText = strStoredProc;
                objParameter.SetParameter(
                    ref cmd, vdrEmployeeHoliday, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // Runs on the caller's connection without opening it, so the caller must have
                // opened it, or ExecuteNonQuery throws InvalidOperationException.
                introwsaffected = cmd.ExecuteNonQuery();
                if (introwsaffected == 0)
                {
                    blnHasData = false;
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }
                
        public bool SelectByFKEmployee(
            int vintFK, ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spSelectByFKForEmployeeHolidayByEmployee";
                cmd.CommandText = strStoredProc;
                // @lngFK is the parameter name used by every foreign-key procedure in these
                // classes. A mismatch with the procedure's declared name surfaces as a
                // SqlException at execute time.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                rdtEmployeeHoliday.Load(cmd.ExecuteReader());

                if (rdtEmployeeHoliday.Rows.Count == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }

        
        /// <summary>
        /// Deletes through the by-employee procedure. Any positive count, such as 5 rows removed,
        /// returns true, and 0 returns false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";
            int intRowsAffected = 0;
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spDeleteByFKForEmployeeHolidayByEmployee";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open(); 
                
                // The count covers every row the procedure removed for this employee key, not just
                // one.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            return blnHasData;
        }
    }
}
