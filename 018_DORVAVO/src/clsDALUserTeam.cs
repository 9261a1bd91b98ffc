/*
 * Reads and writes user-team link rows through stored procedures, one per operation: selecting by
 * key, by user, by team or all rows, deleting in the same ways, and inserting or updating a row.
 * Most methods get a connection string from clsConnection, open their own SqlConnection in a using
 * block, run one command and close it. The insert and update overloads that take a connection and
 * transaction instead run on the caller's open connection inside the caller's transaction and
 * leave both untouched. Row parameters for insert and update come from clsDALUserTeamParameter.
 * Any exception is rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    public class clsDALUserTeam
    {
        /// <summary>
        /// Loads the row with key vintPK into the caller's table through spSelect1UserTeam. It
        /// returns false if the table still has no rows afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                // The result of GetConnectionString becomes the starting return value. If it is
                // false, the query is still attempted with whatever string came back, and false is
                // returned even when rows load.
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                // With CommandType.StoredProcedure, CommandText is treated as a procedure name
                // rather than SQL text.
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelect1UserTeam";
                cmd.CommandText = strSQLStatement;
                cmd.Parameters.Add("@lngPK",SqlDbType.Int).Value= vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds to or merges with rows already in the table, so the count
                // below includes rows the caller passed in. For example, a table already holding 3
                // rows makes the method return true even if no row matched vintPK.
                rdtUserTeam.Load(cmd.ExecuteReader());
                if (rdtUserTeam.Rows.Count == 0)
                {
                    // An empty result is reported only through the return value, not as an
                    // exception.
                    blnRetVal = false;
                }
                // Close runs on success; on an exception the using block disposes the connection.
                cnn.Close();
                }
            }
            catch (SqlException rsql)
            {
                // Database errors reach the caller as exceptions. A false return itself comes only
                // from an empty result or from GetConnectionString.
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                DataRow[] rdrError = rdtUserTeam.GetErrors();
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Follows the same flow as SelectRow without a key parameter, loading every row
        /// spSelectAllUserTeam returns. The same merging and row-count rules apply.
        /// </summary>
        public bool SelectRows(ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectAllUserTeam";
                cmd.CommandText = strSQLStatement;
                cmd.Connection = cnn;
                cnn.Open();
                rdtUserTeam.Load(cmd.ExecuteReader());
                if (rdtUserTeam.Rows.Count == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                DataRow[] rdrError = rdtUserTeam.GetErrors();
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
        /// <summary>
        /// Deletes by key through spDelete1UserTeam on a connection of its own. It returns false
        /// when the procedure reports no affected rows.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            int intRecAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDelete1UserTeam";
                cmd.CommandText = strSQLStatement;
                cmd.Parameters.Add("@lngPK",SqlDbType.Int).Value= vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure reports as affected. If
                // the procedure turns NOCOUNT on, the value is -1, which is not 0, so the method
                // still returns true.
                intRecAffected = cmd.ExecuteNonQuery();
                if (intRecAffected == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
        /// <summary>
        /// Runs spDeleteAllUserTeam with no parameters. If the procedure reports 0 affected rows,
        /// the method returns false instead of throwing.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            int intRecAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteAllUserTeam";
                cmd.CommandText = strSQLStatement;
                cmd.Connection = cnn;
                cnn.Open();
                intRecAffected = cmd.ExecuteNonQuery();
                if (intRecAffected == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
       /// <summary>
       /// Inserts one row on a connection of its own, outside any caller transaction, and passes
       /// the new key back through rintPKRowJustInserted. No row count is checked, so the return
       /// value stays as GetConnectionString left it.
       /// </summary>
       public bool InsertRow(dstUserTeam.tblUserTeamRow vdrUserTeam,ref int rintPKRowJustInserted)
       {
           bool blnRetVal = true;
           string strSQLStatement = "";
           string strConnection = "";
           clsDALUserTeamParameter objclsDALUserTeamParameter = new clsDALUserTeamParameter();
           try
           {
               clsConnection objclsConnection = new clsConnection();
               blnRetVal = objclsConnection.GetConnectionString(ref strConnection);               
               using (SqlConnection cnn = new SqlConnection(strConnection))
               {
               SqlCommand cmd = new SqlCommand();
               cmd.CommandType = CommandType.StoredProcedure;
               strSQLStatement = "spInsertUserTeam";
               cmd.CommandText = strSQLStatement;
               // The parameters have to be on cmd before it runs. The Insert operation value is
               // passed so the helper can handle this differently from an update.
               objclsDALUserTeamParameter.SetParameter(ref cmd,vdrUserTeam, clsEnum.enmSQLOperation.Insert);
               cmd.Connection = cnn;
               cnn.Open();
               // ExecuteScalar returns the first column of the first row the procedure produces.
               // The unboxing cast needs that value to be a boxed int, so a decimal or an empty
               // result raises an exception, which the catch blocks rethrow.
               rintPKRowJustInserted = (int)cmd.ExecuteScalar();
               cnn.Close();
               }
           }
           catch (System.Data.SqlClient.SqlException rsql)
           {
               blnRetVal = false;
               throw rsql;
           }
           catch (Exception rex)
           {
               blnRetVal = false;
               throw rex;
           }
           return blnRetVal;
       }

       /// <summary>
       /// Use this overload inside a caller's transaction. rcnn must already be open and rtrn must
       /// be the transaction begun on it. The method never opens, closes, commits or rolls back, so
       /// after an exception the caller decides what to do with the transaction.
       /// </summary>
       public bool InsertRow(dstUserTeam.tblUserTeamRow vdrUserTeam, ref int rintPKRowJustInserted, 
           ref SqlConnection rcnn, ref SqlTransaction rtrn)
       {
           bool blnRetVal = true;
           string strSQLStatement = "";
           clsDALUserTeamParameter objclsDALUserTeamParameter = new clsDALUserTeamParameter();
           try
           {
               SqlCommand cmd = new SqlCommand();
               cmd.CommandType = CommandType.StoredProcedure;
               strSQLStatement = "spInsertUserTeam";
               cmd.CommandText = strSQLStatement;
               objclsDALUserTeamParameter.SetParameter(ref cmd, vdrUserTeam, clsEnum.enmSQLOperation.Insert);
               cmd.Connection = rcnn;
               // SqlClient refuses to run a command on a connection with a pending local
               // transaction unless the command's Transaction is set to that transaction.
               cmd.Transaction = rtrn;
               rintPKRowJustInserted = (int)cmd.ExecuteScalar();
           }
           catch (System.Data.SqlClient.SqlException rsql)
           {
               blnRetVal = false;
               throw rsql;
           }
           catch (Exception rex)
           {
               blnRetVal = false;
               throw rex;
           }
           return blnRetVal;
       }

       /// <summary>
       /// Updates one row through spUpdateUserTeam on a connection of its own. It returns false
       /// when the procedure reports 0 affected rows.
       /// </summary>
       public bool UpdateRow(dstUserTeam.tblUserTeamRow vdrUserTeam)
       {
           bool blnRetVal = true;
           string strSQLStatement = "";
           string strConnection = "";
           int intRecAffected = 0;
           clsDALUserTeamParameter objclsDALUserTeamParameter = new clsDALUserTeamParameter();
           try
           {
               clsConnection objclsConnection = new clsConnection();
               blnRetVal = objclsConnection.GetConnectionString(ref strConnection);               
               using (SqlConnection cnn = new SqlConnection(strConnection))
               {
               SqlCommand cmd = new SqlCommand();
               cmd.CommandType = CommandType.StoredProcedure;
               strSQLStatement = "spUpdateUserTeam";
               cmd.CommandText = strSQLStatement; 
               objclsDALUserTeamParameter.SetParameter(ref cmd,vdrUserTeam, clsEnum.enmSQLOperation.Update);
               cmd.Connection = cnn;
               cnn.Open();
               // A count of 0 means the procedure changed nothing, and that is reported as false
               // rather than as an exception.
               intRecAffected = cmd.ExecuteNonQuery();
               if (intRecAffected == 0)
               {
                   blnRetVal = false;
               }
               cnn.Close();
               }
           }
           catch (System.Data.SqlClient.SqlException rsql)
           {
               blnRetVal = false;
               throw rsql;
           }
           catch (Exception rex)
           {
               blnRetVal = false;
               throw rex;
           }
           return blnRetVal;
       }

       /// <summary>
       /// Works like the previous UpdateRow, but on the caller's open connection and transaction,
       /// which it leaves open and uncommitted. The bare throw statements rethrow the original
       /// exception with its stack trace.
       /// </summary>
       public bool UpdateRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
           ref SqlConnection rcnn, ref SqlTransaction rtrn)
       {
           bool blnRetVal = true;
           string strSQLStatement = "";
           int intRecAffected = 0;
           clsDALUserTeamParameter objclsDALUserTeamParameter = new clsDALUserTeamParameter();
           try
           {
               SqlCommand cmd = new SqlCommand();
               cmd.CommandType = CommandType.StoredProcedure;
               strSQLStatement = "spUpdateUserTeam";
               cmd.CommandText = strSQLStatement;
               objclsDALUserTeamParameter.SetParameter(ref cmd, vdrUserTeam, clsEnum.enmSQLOperation.Update);
               cmd.Connection = rcnn;
               // This has to be the transaction running on rcnn, or SqlClient rejects the command.
               cmd.Transaction = rtrn;
               intRecAffected = cmd.ExecuteNonQuery();
               if (intRecAffected == 0)
               {
                   blnRetVal = false;
               }
           }
           catch (System.Data.SqlClient.SqlException)
           {
               blnRetVal = false;
               throw;
           }
           catch (Exception)
           {
               blnRetVal = false;
               throw;
           }
           return blnRetVal;
       }

       public bool SelectByFKUser(int vintFK, ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectByFKForUserTeamByUser";
                cmd.CommandText = strSQLStatement;
                cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value= vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows from earlier loads stay in the table, so a non-empty table passed in
                // returns true even when this user has no rows.
                rdtUserTeam.Load(cmd.ExecuteReader());
                if (rdtUserTeam.Rows.Count == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                DataRow[] rdrError = rdtUserTeam.GetErrors();
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Works like SelectByFKUser but filters by team key through spSelectByFKForUserTeamByTeam.
        /// The same Load and row-count rules apply.
        /// </summary>
        public bool SelectByFKTeam(int vintFK, ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spSelectByFKForUserTeamByTeam";
                cmd.CommandText = strSQLStatement;
                cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value= vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtUserTeam.Load(cmd.ExecuteReader());
                if (rdtUserTeam.Rows.Count == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                DataRow[] rdrError = rdtUserTeam.GetErrors();
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
        /// <summary>
        /// Removes the link rows for one user key in a single call through
        /// spDeleteByFKForUserTeamByUser. It returns false when the procedure reports 0 affected
        /// rows.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            int intRecAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteByFKForUserTeamByUser";
                cmd.CommandText = strSQLStatement;
                cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value= vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The affected count covers every row the procedure deleted for this key. For
                // example, a count of 4 or of 1 both return true, and only 0 returns false.
                intRecAffected = cmd.ExecuteNonQuery();
                if (intRecAffected == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
        /// <summary>
        /// Removes the link rows for one team key through spDeleteByFKForUserTeamByTeam, with the
        /// same rule that a reported count of 0 gives a false return.
        /// </summary>
        public bool DeleteByFKTeam(int vintFK)
        {
            bool blnRetVal = true;
            string strSQLStatement = "";
            string strConnection = "";
            int intRecAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnRetVal = objclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spDeleteByFKForUserTeamByTeam";
                cmd.CommandText = strSQLStatement;
                cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value= vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // If the procedure turns NOCOUNT on, ExecuteNonQuery returns -1 here, and that
                // still counts as success.
                intRecAffected = cmd.ExecuteNonQuery();
                if (intRecAffected == 0)
                {
                    blnRetVal = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException rsql)
            {
                blnRetVal = false;
                throw rsql;
            }
            catch (Exception rex)
            {
                blnRetVal = false;
                throw rex;
            }
            return blnRetVal;
        }
    }
}
