/*
 * Reads, inserts, updates and deletes rows of the PensionSyncSubmissionCompanyLink table through
 * named stored procedures, building a new SqlCommand for each call. Most methods ask clsConnection
 * for a connection string, open their own SqlConnection, run one procedure and close it. The two
 * overloads that take a SqlConnection and SqlTransaction run on the caller's connection inside the
 * caller's transaction, so several writes can be committed or rolled back together. Select methods
 * fill a typed DataTable the caller supplies, and inserts hand back the new key through a ref int.
 * The boolean result only reports empty results or zero affected rows; every exception is rethrown
 * to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so an instance keeps no state between calls and any method can be called on
    /// its own, in any order.
    /// </summary>
    public class clsDALPensionSyncSubmissionCompanyLink
    {
        /// <summary>
        /// Runs spSelect1PensionSyncSubmissionCompanyLink for the key vintPK and loads the result
        /// into the caller's table. A key with no row gives false rather than an exception.
        /// </summary>
        public bool SelectRow(int vintPK,ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink) 
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            try
            {
                clsConnection conConnection= new clsConnection();
                // A false result here carries through to the return value, because later steps
                // only ever set the flag to false. The connection is still built and opened with
                // whatever string came back.
                bolSuccess = conConnection.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1PensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName;
                // SqlClient binds stored procedure parameters by name, so "@lngPK" must match the
                // procedure's own parameter name exactly.
                cmdCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                // DataTable.Load merges the reader's rows into the rows already in the table
                // rather than replacing them. A table that is reused across calls therefore
                // accumulates rows.
                rdtPensionSyncSubmissionCompanyLink.Load(cmdCommand.ExecuteReader());
                // Rows.Count includes rows that were in the table before the call. A caller that
                // passes a non-empty table gets true even when the procedure returned nothing.
                if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                // Both catch blocks rethrow, so a database failure reaches the caller as an
                // exception and never as a false return.
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess; 
        }
        /// <summary>
        /// Loads every row returned by spSelectAllPensionSyncSubmissionCompanyLink into the
        /// caller's table. No key or filter is passed.
        /// </summary>
        public bool SelectRows(ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink) 
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            try
            {
                clsConnection conConnection= new clsConnection();
                bolSuccess = conConnection.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectAllPensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                rdtPensionSyncSubmissionCompanyLink.Load(cmdCommand.ExecuteReader());
                // Here false means that the table holds no rows at all, for example on an empty
                // database table with an empty input table. It does not signal an error.
                if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess; 
        }
        /// <summary>
        /// Deletes the row keyed by vintPK through spDelete1PensionSyncSubmissionCompanyLink. It
        /// returns false when nothing was deleted, so a caller can tell an absent key from a
        /// completed delete.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            int intReturnValue = 0;
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1PensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName;
                cmdCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                // ExecuteNonQuery returns the number of rows affected, or -1 when the procedure
                // suppresses row counts. Only exactly 0 is treated as failure, so -1 is reported
                // as success.
                intReturnValue=cmdCommand.ExecuteNonQuery();
                if ( intReturnValue == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;   
            }
            return bolSuccess ; 
        }
        /// <summary>
        /// Runs spDeleteAllPensionSyncSubmissionCompanyLink with no parameters. It returns false
        /// when the count reported is 0, which includes deleting from an already empty table.
        /// </summary>
        public bool DeleteRows() 
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            int intReturnValue = 0;
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllPensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                intReturnValue=cmdCommand.ExecuteNonQuery();
                if ( intReturnValue == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;   
            }
            return bolSuccess ; 
        }
        /// <summary>
        /// Inserts one row on a connection the method opens itself. It writes the new key into
        /// rintPKRowJustInserted and returns true unless an exception is thrown.
        /// </summary>
        public bool InsertRow( dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink,ref int rintPKRowJustInserted)  
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            clsDALPensionSyncSubmissionCompanyLinkParameter objParam=new clsDALPensionSyncSubmissionCompanyLinkParameter();
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertPensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName;
                // The Insert operation tells the parameter class which parameters to add from the
                // row's columns. The values therefore come from
                // vdrPensionSyncSubmissionCompanyLink as it stands at this moment.
                objParam.SetParameter(ref cmdCommand,vdrPensionSyncSubmissionCompanyLink,clsEnum.enmSQLOperation.Insert);
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                // ExecuteScalar returns the first column of the first row that the procedure
                // produces. The cast requires that value to be a boxed int: a null or another
                // numeric type, such as decimal, throws, and the catch rethrows it.
                rintPKRowJustInserted = (int) cmdCommand.ExecuteScalar();
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess; 
        }
        /// <summary>
        /// Inserts one row inside the caller's transaction. The connection must already be open and
        /// tied to rtrn. This method never opens, closes, commits or rolls back, so all of those
        /// steps stay with the caller.
        /// </summary>
        public bool InsertRow(
            dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink,ref int rintPKRowJustInserted,ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bolSuccess = true;
            string strProcName = "";
            clsDALPensionSyncSubmissionCompanyLinkParameter objParam = new clsDALPensionSyncSubmissionCompanyLinkParameter();
            try
            {
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertPensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName; 
                objParam.SetParameter(ref cmdCommand, vdrPensionSyncSubmissionCompanyLink, clsEnum.enmSQLOperation.Insert);
                cmdCommand.Connection = rcnn;
                // When a connection has a pending local transaction, SqlClient requires every
                // command on it to carry that transaction; otherwise execution throws
                // InvalidOperationException.
                cmdCommand.Transaction = rtrn;

                // The shared connection is left open after the insert so that the caller can run
                // further commands in the same transaction before committing.
                rintPKRowJustInserted = (int)cmdCommand.ExecuteScalar();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess;
        }
        /// <summary>
        /// Updates the stored row that matches the row's key, using the Update parameter set. It
        /// returns false when the procedure reports zero affected rows.
        /// </summary>
        public bool UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink)  
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            int intReturnValue = 0;
            clsDALPensionSyncSubmissionCompanyLinkParameter objParam=new clsDALPensionSyncSubmissionCompanyLinkParameter();
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdatePensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName;
                // Passing Update makes the parameter class include the primary key parameter that
                // an insert leaves out.
                objParam.SetParameter(ref cmdCommand,vdrPensionSyncSubmissionCompanyLink,clsEnum.enmSQLOperation.Update);
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                // Only a count of exactly 0 gives false. A count of -1 from a procedure that
                // suppresses row counts is reported as success.
                intReturnValue=cmdCommand.ExecuteNonQuery();
                if ( intReturnValue == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess ; 
        }
        /// <summary>
        /// The transactional form of UpdateRow, with the same precondition as the transactional
        /// insert: rcnn must be open and rtrn must belong to it. Commit and rollback remain the
        /// caller's job.
        /// </summary>
        public bool UpdateRow(
dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink,ref SqlConnection rcnn, ref SqlTransaction rtrn)  
        {
            bool bolSuccess = true;
            string strProcName = "";
            int intReturnValue = 0;
            clsDALPensionSyncSubmissionCompanyLinkParameter objParam = new clsDALPensionSyncSubmissionCompanyLinkParameter();
            try
            {
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdatePensionSyncSubmissionCompanyLink";
                cmdCommand.CommandText = strProcName; 
                objParam.SetParameter(ref cmdCommand, vdrPensionSyncSubmissionCompanyLink, clsEnum.enmSQLOperation.Update);
                cmdCommand.Connection = rcnn;
                cmdCommand.Transaction = rtrn;
                intReturnValue = cmdCommand.ExecuteNonQuery();
                // A false return here does not roll anything back; the caller decides whether to
                // abandon the transaction.
                if (intReturnValue == 0)
                {
                    bolSuccess = false;
                }
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess;
        }
        
        /// <summary>
        /// Loads every link row whose company foreign key equals vintFK. It returns false when the
        /// resulting table is empty.
        /// </summary>
        public bool SelectByFKCompany(int vintFK,	ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink )
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForPensionSyncSubmissionCompanyLinkByCompany";
                cmdCommand.CommandText = strProcName;
                // Both foreign-key lookups use "@lngFK"; the procedure name alone decides which
                // column is matched.
                cmdCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                rdtPensionSyncSubmissionCompanyLink.Load(cmdCommand.ExecuteReader());
                if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess; 
        }
        /// <summary>
        /// Loads the link rows that belong to the pension sync transaction vintFK. The rows are
        /// added to any rows already in the passed table, as in the other select methods.
        /// </summary>
        public bool SelectByFKPensionSyncTransaction(int vintFK,	ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink )
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForPensionSyncSubmissionCompanyLinkByPensionSyncTransaction";
                cmdCommand.CommandText = strProcName;
                cmdCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                rdtPensionSyncSubmissionCompanyLink.Load(cmdCommand.ExecuteReader());
                if (rdtPensionSyncSubmissionCompanyLink.Rows.Count == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;
            }
            return bolSuccess; 
        }
        /// <summary>
        /// Deletes every link row for the company vintFK. It returns false when no row was removed,
        /// so a company with no links yields false rather than an exception.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            int intReturnValue = 0;
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForPensionSyncSubmissionCompanyLinkByCompany";
                cmdCommand.CommandText = strProcName;
                cmdCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                intReturnValue=cmdCommand.ExecuteNonQuery();
                if ( intReturnValue == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;   
            }
            return bolSuccess ; 
        }
        /// <summary>
        /// Deletes every link row for the pension sync transaction vintFK through its own
        /// connection. This delete is not part of any caller transaction.
        /// </summary>
        public bool DeleteByFKPensionSyncTransaction(int vintFK)
        {
            bool bolSuccess = true;
            string strProcName = "";
            string strConnectionString = "";
            int intReturnValue = 0;
            try
            {
                clsConnection conconnectionString= new clsConnection();
                bolSuccess = conconnectionString.GetConnectionString( ref strConnectionString);
                SqlConnection cnnSQL = new SqlConnection(strConnectionString);
                SqlCommand cmdCommand = new SqlCommand();
                cmdCommand.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForPensionSyncSubmissionCompanyLinkByPensionSyncTransaction";
                cmdCommand.CommandText = strProcName;
                cmdCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdCommand.Connection = cnnSQL;
                cnnSQL.Open();
                // The affected count covers all matching rows. For example, three links give 3 and
                // true, while none gives 0 and false.
                intReturnValue=cmdCommand.ExecuteNonQuery();
                if ( intReturnValue == 0)
                {
                    bolSuccess = false;
                }
                cnnSQL.Close();
            }
            catch (SqlException errException)
            {
                bolSuccess = false;
                throw errException;
            }
            catch (Exception errException)
            {
                bolSuccess = false;
                throw errException;   
            }
            return bolSuccess ; 
        }
    }
}
