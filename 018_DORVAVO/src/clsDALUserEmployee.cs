/*
 * Reads and writes user-employee rows through stored procedures. Besides the by-key and
 * whole-table operations, it can select or delete by a foreign key through separate by-user and
 * by-employee procedures. Each self-contained method gets the connection string from
 * clsConnection, opens a fresh connection, runs one procedure and closes the connection once the
 * procedure has run. Results are Booleans, where false means no row was returned or affected, and
 * errors reach the caller as rethrown exceptions. Insert and update also have overloads that run
 * on the caller's open connection and transaction, and clsDALUserEmployeeParameter does the column
 * mapping.
 */
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using System;

namespace DORVAVO
{
    
    public class clsDALUserEmployee
    {
        /// <summary>
        /// Loads the row with key vintPK into the caller's table. Load keeps rows already present,
        /// and the zero check counts the whole table. For example, key 7 with no match, loaded into
        /// a table holding 3 rows, still returns true.
        /// </summary>
        public Boolean SelectRow(Int32 vintPK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            Boolean bolIsSuccess = true;           
            String s = "";
            string strConn="";
            
            try
            {
                clsConnection cls = new clsConnection();

                // A false here carries through to the return value, because nothing later sets the
                // flag back to true.
                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spSelect1UserEmployee";

                cmd.CommandText = s;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtUserEmployee.Load(cmd.ExecuteReader());

                // Example: an empty table and an unmatched key leave Rows.Count at 0, so the
                // method returns false without an exception.
                if (rdtUserEmployee.Rows.Count == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                // Setting the flag has no effect on the caller, because the exception is rethrown.
                // Callers see failures only as exceptions.
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }

            return bolIsSuccess;
        }
        /// <summary>
        /// Loads every row into the caller's table. It returns false only when the table is still
        /// empty afterwards, which is the normal result when nothing is stored.
        /// </summary>
        public Boolean SelectRows(ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            Boolean bolIsSuccess = true;
            
            String s = "";
            string strConn="";
            
            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                
                s = "spSelectAllUserEmployee"; 
                
                cmd.CommandText = s;

                cmd.Connection = cnn;
                cnn.Open();
                rdtUserEmployee.Load(cmd.ExecuteReader());

                if (rdtUserEmployee.Rows.Count == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }


            return bolIsSuccess;
        }
        /// <summary>
        /// Deletes one row by key. The affected-row count decides the result, so a key with no row
        /// gives false rather than an exception.
        /// </summary>
        public Boolean DeleteRow(Int32 vintPK)
        {
            Boolean bolIsSuccess = true;            
            String s = "";
            string strConn="";
            Int32 intOperationCount = 0;

            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spDelete1UserEmployee";

                cmd.CommandText = s;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns -1 if the procedure turns row counts off. That is not 0,
                // so it would count as success.
                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }


            return bolIsSuccess;
        }
        /// <summary>
        /// Deletes all rows. On an already empty table 0 rows are affected and the result is false.
        /// </summary>
        public Boolean DeleteRows()
        {
            Boolean bolIsSuccess = true;            
            String s = "";
            string strConn="";
            Int32 intOperationCount = 0;

            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spDeleteAllUserEmployee";

                cmd.CommandText = s;

                cmd.Connection = cnn;
                cnn.Open();
                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }

            return bolIsSuccess;
        }
        /// <summary>
        /// Inserts on a fresh connection and returns the new key through rintPKRowJustInserted. The
        /// Boolean mirrors GetConnectionString's result, as the insert itself fails only by
        /// throwing.
        /// </summary>
        public Boolean InsertRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref Int32 rintPKRowJustInserted)
        {
            Boolean bolIsSuccess = true;            
            String s = "";
            string strConn="";

            try
            {
                clsConnection cls = new clsConnection();
                clsDALUserEmployeeParameter clsDALUserEmployeeParameterSetter = new clsDALUserEmployeeParameter();
                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spInsertUserEmployee"; 
                cmd.CommandText = s;

                // SetParameter adds the row's columns to this same command, so it must run before
                // ExecuteScalar.
                clsDALUserEmployeeParameterSetter.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();

                // The cast requires the procedure's first value to be an Int32. A null or another
                // numeric type throws, and the catches rethrow it.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();


                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
            return bolIsSuccess;
        }
        /// <summary>
        /// This overload inserts on the caller's connection and transaction. The connection must
        /// already be open. Nothing here opens, closes, commits or rolls back, and the ref
        /// arguments are never reassigned.
        /// </summary>
        public Boolean InsertRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean bolIsSuccess = true;            
            String s = "";
            clsDALUserEmployeeParameter clsDALUserEmployeeParameterSetter = new clsDALUserEmployeeParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                s = "spInsertUserEmployee";
                cmd.CommandText = s;
                clsDALUserEmployeeParameterSetter.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient throws if a command on a connection with a pending local transaction
                // is not given that transaction.
                cmd.Transaction = rtrn;

                // If this throws, the transaction is left as it was, and rolling back is the
                // caller's job.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
            return bolIsSuccess;
        }
        /// <summary>
        /// Updates one row on a fresh connection. A 0 affected-row count, for example when no
        /// stored row matches, returns false.
        /// </summary>
        public Boolean UpdateRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee)
        {
            Boolean bolIsSuccess = true;            
            String s = "";
            string strConn="";
            Int32 intOperationCount = 0;

            clsDALUserEmployeeParameter clsDALUserEmployeeParameterSetter = new clsDALUserEmployeeParameter();


            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spUpdateUserEmployee"; 
                cmd.CommandText = s;

                clsDALUserEmployeeParameterSetter.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();

                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
            return bolIsSuccess;
        }
        /// <summary>
        /// This update runs on the caller's open connection and transaction, and leaves commit or
        /// rollback to the caller.
        /// </summary>
        public Boolean UpdateRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean bolIsSuccess = true;       
            String s = "";
            Int32 intOperationCount = 0;

            clsDALUserEmployeeParameter clsDALUserEmployeeParameterSetter = new clsDALUserEmployeeParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                s = "spUpdateUserEmployee";
                cmd.CommandText = s;
                clsDALUserEmployeeParameterSetter.SetParameter(ref cmd, vdrUserEmployee, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                // A 0 count returns false but leaves the transaction open, so the caller must
                // decide whether to commit.
                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
            return bolIsSuccess;
        }
        /// <summary>
        /// Loads the rows the by-user procedure returns for vintFK. Several rows may come back, and
        /// false means the table is still empty after the load.
        /// </summary>
        public Boolean SelectByFKUser(Int32 vintFK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
		{
			Boolean bolIsSuccess = true;            
            String s = "";
            string strConn="";
            
            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spSelectByFKForUserEmployeeByUser";

                cmd.CommandText = s;
                // These procedures take @lngFK, not @lngPK. The name must match, because
                // stored-procedure parameters bind by name.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtUserEmployee.Load(cmd.ExecuteReader());

                if (rdtUserEmployee.Rows.Count == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }


            return bolIsSuccess;
		}

        public Boolean SelectByFKEmployee(Int32 vintFK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            Boolean bolIsSuccess = true;

            String s = "";
            string strConn = "";

            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spSelectByFKForUserEmployeeByEmployee";

                cmd.CommandText = s;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtUserEmployee.Load(cmd.ExecuteReader());

                if (rdtUserEmployee.Rows.Count == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }


            return bolIsSuccess;
        }
        /// <summary>
        /// Deletes every row the by-user procedure matches for vintFK. The result is true when any
        /// row was affected or counts are off (-1), and false when none was affected.
        /// </summary>
        public Boolean DeleteByFKUser(Int32 vintFK)
		{
			Boolean bolIsSuccess = true;            
            String s = "";
            string strConn="";
            Int32 intOperationCount = 0;

            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spDeleteByFKForUserEmployeeByUser";

                cmd.CommandText = s;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }


            return bolIsSuccess;
		}
        /// <summary>
        /// This mirrors DeleteByFKUser for the employee procedure, so an unmatched key gives false,
        /// not an exception.
        /// </summary>
        public Boolean DeleteByFKEmployee(Int32 vintFK)
        {
            Boolean bolIsSuccess = true;

            String s = "";
            string strConn = "";
            Int32 intOperationCount = 0;

            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                s = "spDeleteByFKForUserEmployeeByEmployee";

                cmd.CommandText = s;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }


            // Reaching this line means nothing was thrown. The flag is false only if
            // GetConnectionString returned false or nothing was deleted.
            return bolIsSuccess;
        }

    }
}
