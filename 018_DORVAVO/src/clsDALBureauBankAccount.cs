/*
 * Runs BureauBankAccount reads and writes through stored procedures, each public method calling
 * one named procedure. Selects fill the caller's typed tblBureauBankAccountDataTable and return
 * false on an empty table. Deletes and updates return false on a zero row count, and inserts hand
 * back the new key through a ref argument. Methods without connection arguments create a
 * SqlConnection from the clsConnection string, open it just before executing and close it with an
 * explicit Close call afterwards. The transactional InsertRow and UpdateRow overloads work on the
 * caller's connection and transaction and leave opening, committing and closing to the caller.
 * Insert and update parameters come from clsDALBureauBankAccountParameter.
 */
using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields; every call builds its own clsConnection, connection and command, so calls
    /// share no state.
    /// </summary>
    public class clsDALBureauBankAccount
    {

 
        public bool SelectRow(int vintPK, ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                // A false from the lookup is kept as the result but does not stop the call. Later
                // steps only ever set the result to false, so it survives to the return if nothing
                // throws.
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                // This connection is created outside a using block; the explicit Close after the
                // query is what closes it.
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1BureauBankAccount";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load reads the data reader through to its end and fills the typed table. With a
                // primary key on the table, a returned row whose key is already present updates
                // that row instead of adding one.
                rdtBureauBankAccount.Load( cmd.ExecuteReader());

                // The count covers rows already in the table before the call, so a prefilled table
                // returns true even when the procedure found nothing.
                if (rdtBureauBankAccount.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (SqlException se)
            {
                // The exception is rethrown, so this false never reaches the caller. A false
                // return only comes from the lookup or an empty table.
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
        /// Fills rdtBureauBankAccount with every row the select-all procedure returns, added to or
        /// merged with existing rows. An empty table afterwards returns false.
        /// </summary>
        public bool SelectRows(ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllBureauBankAccount";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtBureauBankAccount.Load(cmd.ExecuteReader());

                if (rdtBureauBankAccount.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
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
        /// Deletes the row with key vintPK. A key that no longer exists affects zero rows and
        /// returns false rather than throwing.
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

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1BureauBankAccount";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                intNumRowsAffected = cmd.ExecuteNonQuery();

                // Only exactly zero gives false. ExecuteNonQuery returns -1 when the server
                // reports no row count, and that passes as success.
                if (intNumRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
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
        /// Deletes every BureauBankAccount row. On an empty table the count is zero, so false means
        /// there was nothing to delete.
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

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllBureauBankAccount";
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
        /// Inserts vdrBureauBankAccount on a connection of its own and writes the new key into
        /// rintPKRowJustInserted. Insert failures arrive as exceptions; only the lookup can make
        /// the result false.
        /// </summary>
        public bool InsertRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            clsDALBureauBankAccountParameter dboDALBureauBankAccountParameter = new clsDALBureauBankAccountParameter();

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand(); 
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertBureauBankAccount";
                cmd.CommandText = strSQL;                              
                // With Insert, the helper adds @lngFKBureau and @lngFKBankAccount but no @lngPK,
                // sending 0 for a null foreign key.
                dboDALBureauBankAccountParameter.SetParameter(ref cmd, vdrBureauBankAccount, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // The scalar must be a boxed int. A null result throws NullReferenceException and
                // another numeric type throws InvalidCastException; either is rethrown with
                // rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();                              
                cnn.Close();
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
        /// Runs the same insert on the caller's open rcnn inside rtrn, so it commits or rolls back
        /// with the caller's other work. No clsConnection lookup is made, and opening, closing,
        /// committing and rolling back stay with the caller.
        /// </summary>
        public bool InsertRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            clsDALBureauBankAccountParameter dboDALBureauBankAccountParameter = new clsDALBureauBankAccountParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();                
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertBureauBankAccount";
                cmd.CommandText = strSQL;                           
                dboDALBureauBankAccountParameter.SetParameter(ref cmd, vdrBureauBankAccount, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlCommand throws InvalidOperationException if the connection has a pending
                // local transaction and Transaction is not set to it.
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
        /// Updates the stored row matching vdrBureauBankAccount on a connection of its own. It
        /// returns false when zero rows change.
        /// </summary>
        public bool UpdateRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;
            clsDALBureauBankAccountParameter dboDALBureauBankAccountParameter = new clsDALBureauBankAccountParameter();

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateBureauBankAccount";
                cmd.CommandText = strSQL;                         
                // Update makes the helper add @lngPK from lngPKBureauBankAccount ahead of the two
                // foreign keys, so the procedure receives the key of the row to change along with
                // its new values.
                dboDALBureauBankAccountParameter.SetParameter(ref cmd, vdrBureauBankAccount, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intNumRowsAffected = cmd.ExecuteNonQuery();

                // A key that matches no stored row affects zero rows and returns false, with no
                // exception.
                if (intNumRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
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
        /// Runs the same update on the caller's connection and transaction. A zero count returns
        /// false but rolls nothing back; what happens to rtrn is the caller's choice.
        /// </summary>
        public bool UpdateRow(dstBureauBankAccount.tblBureauBankAccountRow vdrBureauBankAccount, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intNumRowsAffected = 0;
            clsDALBureauBankAccountParameter dboDALBureauBankAccountParameter = new clsDALBureauBankAccountParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();               
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateBureauBankAccount";
                cmd.CommandText = strSQL;                          
                dboDALBureauBankAccountParameter.SetParameter(ref cmd, vdrBureauBankAccount, clsEnum.enmSQLOperation.Update);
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
       

        public bool SelectByFKBureau(int vintFK, ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForBureauBankAccountByBureau";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;             
                cnn.Open();
                rdtBureauBankAccount.Load( cmd.ExecuteReader());

                if (rdtBureauBankAccount.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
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


        public bool SelectByFKBankAccount(int vintFK, ref dstBureauBankAccount.tblBureauBankAccountDataTable rdtBureauBankAccount)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForBureauBankAccountByBankAccount";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtBureauBankAccount.Load( cmd.ExecuteReader());

                if (rdtBureauBankAccount.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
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
        /// Deletes every row linked to bureau key vintFK. Three linked rows give a count of 3 and
        /// true; none gives 0 and false.
        /// </summary>
        public bool DeleteByFKBureau(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;

            try
            {
                 clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;          
                strSQL = "spDeleteByFKForBureauBankAccountByBureau";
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
        /// Bank-account counterpart of DeleteByFKBureau: false only means no row carried that
        /// bank-account key.
        /// </summary>
        public bool DeleteByFKBankAccount(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRowsAffected = 0;

            try
            {
                clsConnection dboConnection = new clsConnection();
                blnSuccess = dboConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;             
                strSQL = "spDeleteByFKForBureauBankAccountByBankAccount";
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

            // True means the lookup succeeded and at least one linked row was deleted.
            return blnSuccess;
        }
    }
}
