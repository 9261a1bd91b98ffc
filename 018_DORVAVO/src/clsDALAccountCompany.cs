/*
 * Runs AccountCompany reads and writes against SQL Server through stored procedures, each public
 * method calling one named procedure. Every method builds a StoredProcedure command. It then
 * either loads the result set into the caller's typed tblAccountCompanyDataTable or reads the
 * affected row count, and turns that into a bool. Methods without connection arguments get a
 * connection string from clsConnection and own a connection inside a using block. The InsertRow
 * and UpdateRow overloads that take a SqlConnection and SqlTransaction run on the caller's open
 * connection, so several writes can commit or roll back together. Errors are rethrown, so a false
 * result never signals an exception.
 */
using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so instances share no state. Each call creates its own clsConnection and
    /// command, and, outside the transactional overloads, its own connection.
    /// </summary>
    public class clsDALAccountCompany
    {

 
        public bool SelectRow(int vintPK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                // The lookup's bool becomes the running result. A false here does not stop the
                // method: the query still runs, and if it completes, false is returned, because
                // every later step can only set the result to false, never back to true.
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    // The command starts without a connection and is bound to cnn after its text
                    // and parameters are set. Open must come before ExecuteReader, which needs an
                    // open connection.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelect1AccountCompany";
                    cmd.CommandText = strSQL;
                    // With CommandType.StoredProcedure the parameter is matched by name, so @lngPK
                    // has to match the procedure's declared parameter. The key is sent as a 32-bit
                    // int.
                    cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // The reader is not closed here. The connection is closed when the using block
                    // ends, also when an exception occurs.
                    rdtAccountCompany.Load( cmd.ExecuteReader());

                    // Rows.Count includes rows the table held before the call, so a table passed
                    // in with rows yields true even when the procedure returned nothing. When the
                    // table has a primary key, Load merges a returned row into an existing row
                    // with the same key instead of adding a second one.
                    if (rdtAccountCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                // The exception goes on to the caller, so this false is never returned. Callers
                // must catch errors separately from checking the bool.
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }           

            // True here means no exception escaped, the connection-string lookup reported success
            // and the table holds at least one row.
            return blnSuccess;
        }


        /// <summary>
        /// Fills rdtAccountCompany with every row spSelectAllAccountCompany returns. Rows are added
        /// to, or merged with, whatever the table already holds rather than replacing it. An empty
        /// table afterwards returns false.
        /// </summary>
        public bool SelectRows(ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectAllAccountCompany";
                    cmd.CommandText = strSQL;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtAccountCompany.Load(cmd.ExecuteReader());

                    if (rdtAccountCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Deletes the row with key vintPK and reports whether anything was removed. Deleting key
        /// 42 twice returns true, then false, because the second call affects zero rows.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDelete1AccountCompany";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    intNumRowsAffected = cmd.ExecuteNonQuery();

                    // Only a count of exactly zero gives false. ExecuteNonQuery returns -1 when
                    // the server reports no row count, and that passes as success, as does any
                    // count above one.
                    if (intNumRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
           
            return blnSuccess;
        }


        /// <summary>
        /// Runs the delete-all procedure without parameters. On an already empty table the count is
        /// zero, so false here means nothing was there to delete, not that the call failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteAllAccountCompany";
                    cmd.CommandText = strSQL;
                    cmd.Connection = cnn;
                    cnn.Open();
                    intNumRowsAffected = cmd.ExecuteNonQuery();

                    if (intNumRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
           
            return blnSuccess;
        }


        /// <summary>
        /// Inserts vdrAccountCompany on a connection of its own and writes the new key into
        /// rintPKRowJustInserted. The return value can only turn false through the
        /// connection-string lookup; a failed insert arrives as an exception.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            clsDALAccountCompanyParameter dboDALAccountCompanyParameter = new clsDALAccountCompanyParameter();

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spInsertAccountCompany";
                    cmd.CommandText = strSQL;
                    // SetParameter adds the procedure's parameters to cmd from the row, and the
                    // Insert value tells it which set to build. It must run before execution,
                    // since the command carries no parameters until then.
                    dboDALAccountCompanyParameter.SetParameter(ref cmd, vdrAccountCompany, clsEnum.enmSQLOperation.Insert);
                    cmd.Connection = cnn;
                    cnn.Open();
                    // ExecuteScalar yields the first column of the first returned row, which has
                    // to be a boxed int for this cast. If no row comes back, the result is null
                    // and the unboxing throws NullReferenceException. Another numeric type, such
                    // as decimal, throws InvalidCastException. In both cases rintPKRowJustInserted
                    // keeps its old value and the exception is rethrown.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }          

            return blnSuccess;
        }
      
        /// <summary>
        /// Runs the same insert on the caller's connection and inside rtrn, so it commits or rolls
        /// back with the caller's other work. rcnn must already be open and rtrn must belong to it.
        /// The method makes no clsConnection lookup and never opens, closes, commits or rolls back.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            clsDALAccountCompanyParameter dboDALAccountCompanyParameter = new clsDALAccountCompanyParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();                
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertAccountCompany";
                cmd.CommandText = strSQL;                           
                dboDALAccountCompanyParameter.SetParameter(ref cmd, vdrAccountCompany, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // When the connection has a pending local transaction, SqlCommand refuses to
                // execute unless Transaction is set to it, throwing InvalidOperationException.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }          

            return blnSuccess;
        }


        /// <summary>
        /// Updates the stored row described by vdrAccountCompany on a connection of its own. It
        /// returns false when the procedure changes zero rows, for example when no stored row
        /// matches.
        /// </summary>
        public bool UpdateRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;
            clsDALAccountCompanyParameter dboDALAccountCompanyParameter = new clsDALAccountCompanyParameter();

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spUpdateAccountCompany";
                    cmd.CommandText = strSQL;
                    // SetParameter is given the Update value here, so it builds the update
                    // parameter set rather than the insert one. It must run before
                    // ExecuteNonQuery.
                    dboDALAccountCompanyParameter.SetParameter(ref cmd, vdrAccountCompany, clsEnum.enmSQLOperation.Update);
                    cmd.Connection = cnn;
                    cnn.Open();
                    intNumRowsAffected = cmd.ExecuteNonQuery();

                    if (intNumRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }           

            return blnSuccess;
        }
       
        /// <summary>
        /// Runs the same update on the caller's open connection and transaction. A zero count
        /// returns false but rolls nothing back; deciding whether to continue or abandon rtrn is
        /// left to the caller.
        /// </summary>
        public bool UpdateRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intNumRowsAffected = 0;
            clsDALAccountCompanyParameter dboDALAccountCompanyParameter = new clsDALAccountCompanyParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();               
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateAccountCompany";
                cmd.CommandText = strSQL;                          
                dboDALAccountCompanyParameter.SetParameter(ref cmd, vdrAccountCompany, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intNumRowsAffected = cmd.ExecuteNonQuery();

                if (intNumRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }

            return blnSuccess;
        }
       

        public bool SelectByFKAccount(int vintFK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForAccountCompanyByAccount";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;             
                    cnn.Open();
                    rdtAccountCompany.Load( cmd.ExecuteReader());

                    if (rdtAccountCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }          

            return blnSuccess;
        }


        public bool SelectByFKCompany(int vintFK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForAccountCompanyByCompany";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtAccountCompany.Load( cmd.ExecuteReader());

                    if (rdtAccountCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Deletes every row linked to the account key vintFK. The count covers all rows removed,
        /// so an account with three links gives 3 and true, and one with none gives 0 and false.
        /// </summary>
        public bool DeleteByFKAccount(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;

            try
            {
                 clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForAccountCompanyByAccount";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    intNumRowsAffected = cmd.ExecuteNonQuery();

                    if (intNumRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }          

            return blnSuccess;
        }


        /// <summary>
        /// Company counterpart of DeleteByFKAccount: false only means no row carried that company
        /// key, not that the delete failed.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForAccountCompanyByCompany";
                    cmd.CommandText = strSQL;
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    intNumRowsAffected = cmd.ExecuteNonQuery();

                    if (intNumRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (SqlException se)
            {
                blnSuccess = false;
                throw se;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }                  

            return blnSuccess;
        }
    }
}
