/*
 * Reads and writes company-link rows through named stored procedures, one per operation. Each
 * method without connection arguments gets a connection string through clsConnection, opens its
 * own SqlConnection inside a using block, runs one command and closes it. The overloads taking a
 * connection and transaction instead run on the caller's open connection and enlist in its
 * transaction. Insert and update build their parameters through clsDALCompanyLinkParameter, which
 * adds @lngPK only for updates. Selects return false for an empty table, deletes and updates
 * return false for a zero row count, and exceptions are rethrown rather than turned into false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALCompanyLink
    {   
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK. Returns false when the table
        /// is empty afterward. The table is filled in place and never reassigned, despite ref.
        /// </summary>
        public bool SelectRow(
            int vintPK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";

            try
            {
                clsConnection objConn = new clsConnection();
                // The bool from GetConnectionString seeds the result. Later steps only ever set it
                // to false, so a false here carries to the return even when rows come back.
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spSelect1CompanyLink";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                    = vintPK;
                cmd.Connection = cnn;
                // Open comes after the command and its parameters are built, so the connection is
                // held only for the execute step.
                cnn.Open();

                // Load merges into whatever rows the table already holds, and the count below
                // covers them too. A table passed in with 3 rows and a key that matches nothing
                // still counts 3 and returns true.
                rdtCompanyLink.Load(cmd.ExecuteReader());

                if (rdtCompanyLink.Rows.Count == 0)
                {
                    blnHasData = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                // The caller receives the exception, not a return value. False is returned only
                // from the connection-string result or the row-count checks.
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
        /// Loads every row the all-rows procedure returns into the caller's table; the procedure
        /// takes no parameters. False means the table holds no rows after loading.
        /// </summary>
        public bool SelectRows(
            ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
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
                strStoredProc = "spSelectAllCompanyLink";
                cmd.CommandText = strStoredProc;
                cmd.Connection = cnn;
                cnn.Open();

                rdtCompanyLink.Load(cmd.ExecuteReader());

                if (rdtCompanyLink.Rows.Count == 0)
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
        /// Deletes the row keyed by vintPK. A key that matches nothing yields a count of 0 and a
        /// false result, without an exception.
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
                strStoredProc = "spDelete1CompanyLink";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                    = vintPK;
                cmd.Connection = cnn;
                cnn.Open(); 
                
                // ExecuteNonQuery returns the rows affected, and only exactly 0 gives false. A -1,
                // which comes back when the procedure suppresses row counts, is treated as
                // success.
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
        /// Runs the delete-all procedure with no parameters. On a table that is already empty the
        /// count is 0 and the method returns false.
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
                strStoredProc = "spDeleteAllCompanyLink";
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
        /// Inserts one row on a connection of its own and hands back the new key through
        /// rintPKRowJustInserted. The bool depends only on the connection-string result, never on a
        /// row count.
        /// </summary>
        public bool InsertRow(
            dstCompanyLink.tblCompanyLinkRow vdrCompanyLink,
            ref int rintPKRowJustInserted)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";

            clsDALCompanyLinkParameter objParameter
                = new clsDALCompanyLinkParameter();
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spInsertCompanyLink";
                cmd.CommandText = strStoredProc;
                // The Insert operation leaves out @lngPK, so the procedure receives only the two
                // foreign keys. Each of these is sent as 0 when the row's column is null.
                objParameter.SetParameter(
                    ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();

                // The procedure must return an int as the first column of its first row. When no
                // row comes back, ExecuteScalar yields null and the unboxing cast throws; a
                // decimal or other numeric type makes it throw as well. In either case
                // rintPKRowJustInserted is left unassigned.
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
        /// Runs the same insert on the caller's connection and transaction. The caller must open
        /// the connection and begin the transaction first, then commit or roll back and close it
        /// afterward; this method does none of these.
        /// </summary>
        public bool InsertRow(
            dstCompanyLink.tblCompanyLinkRow vdrCompanyLink            
            , ref int rintPKRowJustInserted
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            bool blnHasData = true;
            string strStoredProc = "";

            clsDALCompanyLinkParameter objParameter = new clsDALCompanyLinkParameter();
            
            try
            {
                /* begin code tran */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spInsertCompanyLink";
                cmd.CommandText = strStoredProc;
                objParameter.SetParameter(
                    ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires the command to carry the pending transaction of its
                // connection. Without this line, ExecuteScalar throws InvalidOperationException
                // once the caller has begun a transaction.
                cmd.Transaction = rtrn;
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

        public bool UpdateRow(
            dstCompanyLink.tblCompanyLinkRow vdrCompanyLink)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            string strConnString = "";
            int introwsaffected = 0;

            clsDALCompanyLinkParameter objParameter
                = new clsDALCompanyLinkParameter();
            
            try
            {
                clsConnection objConn = new clsConnection();
                blnHasData = objConn.GetConnectionString(ref strConnString);
                using (SqlConnection cnn = new SqlConnection(strConnString))
                {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spUpdateCompanyLink";
                cmd.CommandText = strStoredProc;
                objParameter.SetParameter(
                    ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();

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
        /// Transactional form of UpdateRow: same procedure and same zero-count check, but on the
        /// caller's open connection and transaction. It leaves both open and uncommitted.
        /// </summary>
        public bool UpdateRow(
            dstCompanyLink.tblCompanyLinkRow vdrCompanyLink
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn)
        {
            bool blnHasData = true;
            string strStoredProc = "";
            int introwsaffected = 0;

            clsDALCompanyLinkParameter objParameter = new clsDALCompanyLinkParameter();
            
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProc = "spUpdateCompanyLink";
                cmd.CommandText = strStoredProc;
                objParameter.SetParameter(
                    ref cmd, vdrCompanyLink, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // A count of 0 returns false inside the caller's transaction. Nothing is rolled
                // back here, so what happens to the transaction is left to the caller.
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
                
        public bool SelectByFKCompany(
            int vintFK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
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
                strStoredProc = "spSelectByFKForCompanyLinkByCompany";
                cmd.CommandText = strStoredProc;
                // The foreign-key procedures take @lngFK rather than @lngPK. SqlClient passes
                // stored-procedure parameters by name, so this name must match the procedure's
                // declaration or execution fails with a SqlException.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                rdtCompanyLink.Load(cmd.ExecuteReader());

                if (rdtCompanyLink.Rows.Count == 0)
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

        public bool SelectByFKCompanyLinkedTo(
            int vintFK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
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
                strStoredProc = "spSelectByFKForCompanyLinkByCompanyLinkedTo";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                rdtCompanyLink.Load(cmd.ExecuteReader());

                if (rdtCompanyLink.Rows.Count == 0)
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

        
        public bool DeleteByFKCompany(int vintFK)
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
                strStoredProc = "spDeleteByFKForCompanyLinkByCompany";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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
        /// Same as DeleteByFKCompany but through the LinkedTo delete procedure, with the same
        /// zero-count rule.
        /// </summary>
        public bool DeleteByFKCompanyLinkedTo(int vintFK)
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
                strStoredProc = "spDeleteByFKForCompanyLinkByCompanyLinkedTo";
                cmd.CommandText = strStoredProc;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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
    }
}
