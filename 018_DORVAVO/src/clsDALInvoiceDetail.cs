/*
 * Wraps stored procedures for invoice detail rows in one-call methods. Most methods open their own
 * SqlConnection from the string clsConnection supplies, run one procedure and close the connection
 * in finally. The insert and update overloads that take a connection and a transaction are the
 * exception: they run on what the caller passes and never open or close it. Reads load rows into a
 * caller-supplied typed table and report false when that table ends up empty, while deletes and
 * updates report false when the procedure reports zero affected rows. Errors are rethrown, so a
 * false result comes only from an empty or zero outcome or from GetConnectionString returning
 * false.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    /// <summary>
    /// Declares no fields, so instances share no state and every call stands alone; one shared
    /// instance behaves the same as a new one per call.
    /// </summary>
    public  class clsDALInvoiceDetail
    {
        /// <summary>
        /// Fetches the row whose key is vintPK into rdtInvoiceDetail and returns true when the
        /// table holds at least one row afterwards. The table is passed by ref but never
        /// reassigned; rows are added to the caller's object.
        /// </summary>
        public  bool SelectRow(int vintPK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            // The returned flag seeds blnSuccess. If it is false the method still goes on to
            // connect, and that false survives to the return value, because later steps only ever
            // set blnSuccess to false, never back to true.
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelect1InvoiceDetail";
            _sqlcmd.CommandText = _sqlstm;
            // The key is sent as an Int parameter named @lngPK, so the procedure must declare a
            // parameter of that name.
            _sqlcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
            _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            
            // DataTable.Load adds the reader's rows to whatever the table already holds, and the
            // count below covers the whole table. A table passed in with rows already in it
            // therefore yields true even when the procedure returns nothing, so pass an empty
            // table to learn about this query alone.
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            // The connection is closed here and again in finally; calling Close on an already
            // closed SqlConnection does nothing, so the double close is harmless.
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            // Database errors reach the caller as the rethrown SqlException, and no value is
            // returned on this path.
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            // _sqlcn is still null only when the failure came before the SqlConnection was built,
            // for example inside clsConnection or in the SqlConnection constructor.
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Same flow as SelectRow but with no parameter, loading whatever rows
        /// spSelectAllInvoiceDetail returns into rdtInvoiceDetail.
        /// </summary>
        public  bool SelectRows(ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelectAllInvoiceDetail";
            _sqlcmd.CommandText = _sqlstm;
             _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            
            // For example, an empty table and a procedure returning three rows give a Count of 3
            // and a result of true; zero rows give false.
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Runs the delete procedure for key vintPK and returns false when it reports zero affected
        /// rows or when GetConnectionString returned false.
        /// </summary>
        public  bool DeleteRow(int vintPK)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDelete1InvoiceDetail";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();
            
            
            // The count is whatever the procedure reports to ADO.NET. If the procedure suppresses
            // row counts, ExecuteNonQuery returns -1, which is not 0 and so passes as success.
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Runs spDeleteAllInvoiceDetail with no parameters on its own connection and returns false
        /// when the reported row count is 0.
        /// </summary>
        public  bool DeleteRows()
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDeleteAllInvoiceDetail";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();
            
            
            // For example, a count of 12 leaves blnSuccess as GetConnectionString set it, while a
            // count of 0 sets it to false.
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Inserts one row on a private connection and writes the key the procedure returns into
        /// rintPKRowJustInserted. The return value is only the flag from GetConnectionString,
        /// because the insert's outcome is checked only through exceptions.
        /// </summary>
        public  bool InsertRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail ,ref int rintPKRowJustInserted)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
    
        // The parameter builder is created before the try block, so an exception from its
        // constructor escapes without passing through the catch blocks or the finally.
        clsDALInvoiceDetailParameter clsParam = new clsDALInvoiceDetailParameter();
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spInsertInvoiceDetail";
            sqlcmd.CommandText = sqlstm;
            // SetParameter receives the command by ref together with the row and Insert as the
            // operation; the command runs with whatever parameters it adds.
            clsParam.SetParameter(ref sqlcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Insert);
            
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();
            
            
            // ExecuteScalar yields the first column of the first row, and the cast needs that
            // value to be a boxed int. A null, DBNull or another numeric type such as decimal
            // throws, the exception is rethrown, and rintPKRowJustInserted keeps its old value.
            rintPKRowJustInserted  =   (int)sqlcmd.ExecuteScalar();
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Same insert, run on the caller's open connection inside the caller's transaction. The
        /// caller owns opening, committing or rolling back, and closing; this method does none of
        /// them. rcnn and rtrn are passed by ref but never reassigned.
        /// </summary>
        public  bool InsertRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail ,ref int rintPKRowJustInserted ,ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        clsDALInvoiceDetailParameter clsParam = new clsDALInvoiceDetailParameter();
        try
        {
             SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spInsertInvoiceDetail";
            sqlcmd.CommandText = sqlstm;
            clsParam.SetParameter(ref sqlcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Insert);
            
            sqlcmd.Connection = rcnn;
            // SqlCommand will not run on a connection that has a pending local transaction unless
            // Transaction is set to that transaction, so rtrn must belong to rcnn.
            sqlcmd.Transaction = rtrn;
            
            
            // Same cast rule as the other overload: a non-int or null scalar throws, and the
            // exception is rethrown to the caller, who then decides about the transaction.
            rintPKRowJustInserted  =   (int)sqlcmd.ExecuteScalar();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        // This line is reached only when no exception occurred, and nothing here sets the flag
        // false, so this overload returns true whenever it returns.
        return blnSuccess;
        }

        /// <summary>
        /// Updates one row on a private connection and returns false when spUpdateInvoiceDetail
        /// reports 0 affected rows or GetConnectionString returned false.
        /// </summary>
        public  bool UpdateRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail) 
        {
         bool blnSuccess = true;
        string sqlstm = "";
        string sqlcnct = "";
        int intNbrRows = 0;
        clsDALInvoiceDetailParameter clsParam = new clsDALInvoiceDetailParameter();
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spUpdateInvoiceDetail";
            sqlcmd.CommandText = sqlstm;
          
            // Update tells the shared builder which parameter set to add for
            // spUpdateInvoiceDetail, taking values from vdrInvoiceDetail.
            clsParam.SetParameter(ref sqlcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Update);
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();

            
            
            // The same -1 rule as the deletes applies: only an exact 0 marks the update as
            // unsuccessful.
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if(intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Transaction-bound update that uses rcnn and rtrn as given and never opens, closes or
        /// commits them. Because no connection string is read here, blnSuccess starts as true and
        /// only a row count of 0 makes it false.
        /// </summary>
        public  bool UpdateRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail ,ref SqlConnection rcnn , ref SqlTransaction rtrn) 
        {
         bool blnSuccess = true;
        string sqlstm = "";
 
        int intNbrRows = 0;
        clsDALInvoiceDetailParameter clsParam = new clsDALInvoiceDetailParameter();
        try
        {

            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spUpdateInvoiceDetail";
            sqlcmd.CommandText = sqlstm;
          
            clsParam.SetParameter(ref sqlcmd, vdrInvoiceDetail, clsEnum.enmSQLOperation.Update);
            sqlcmd.Connection = rcnn;
            sqlcmd.Transaction = rtrn;

            
            
            // A false result leaves the transaction open and unchanged; the caller decides whether
            // to commit or roll back.
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if(intNbrRows == 0)
            {
            blnSuccess = false;
            }
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        return blnSuccess;
        }

        public  bool SelectByFKInvoice(int vintFK, ref  dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelectByFKForInvoiceDetailByInvoice";
            _sqlcmd.CommandText = _sqlstm;
            _sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            // The count covers the whole table, including rows that were there before the load, so
            // matching zero rows returns false only when the table came in empty.
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        public  bool SelectByFKEmployee(int vintFK, ref  dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelectByFKForInvoiceDetailByEmployee";
            _sqlcmd.CommandText = _sqlstm;
            _sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            // With an empty table passed in, two matching rows give true and none gives false.
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        public  bool SelectByFKAdditionDeduction(int vintFK, ref  dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelectByFKForInvoiceDetailByAdditionDeduction";
            _sqlcmd.CommandText = _sqlstm;
            _sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        public  bool SelectByFKBillingRate(int vintFK, ref  dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelectByFKForInvoiceDetailByBillingRate";
            _sqlcmd.CommandText = _sqlstm;
            _sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        public  bool SelectByFKPayAdditionDeduction(int vintFK, ref  dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
        bool blnSuccess = true;
    
        string _sqlstm = "";
    
        string _sqlcnct = "";
    
        SqlConnection _sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString(ref _sqlcnct);
            _sqlcn = new SqlConnection(_sqlcnct);
            
            SqlCommand _sqlcmd = new SqlCommand();
            _sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
           
            _sqlstm = "spSelectByFKForInvoiceDetailByPayAdditionDeduction";
            _sqlcmd.CommandText = _sqlstm;
            _sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            _sqlcmd.Connection = _sqlcn;
            _sqlcn.Open();
            rdtInvoiceDetail.Load(_sqlcmd.ExecuteReader());
            // As in the other loads, a false from GetConnectionString also makes the result false
            // even when rows were loaded.
            if (rdtInvoiceDetail.Rows.Count == 0)
            {
            blnSuccess = false;
            }
            _sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;
        }
        
        finally
        {
            if (_sqlcn != null)
            {
            _sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        public  bool DeleteByFKInvoice(int vintFK)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDeleteByFKForInvoiceDetailByInvoice";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();

            
            
            // Any positive count, such as 5 deleted rows, keeps the flag from GetConnectionString;
            // -1 also counts as success.
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Same delete-by-foreign-key flow through spDeleteByFKForInvoiceDetailByEmployee.
        /// </summary>
        public  bool DeleteByFKEmployee(int vintFK)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDeleteByFKForInvoiceDetailByEmployee";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();

            
            
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Same delete-by-foreign-key flow through spDeleteByFKForInvoiceDetailByAdditionDeduction.
        /// </summary>
        public  bool DeleteByFKAdditionDeduction(int vintFK)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDeleteByFKForInvoiceDetailByAdditionDeduction";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();

            
            
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Same delete-by-foreign-key flow through spDeleteByFKForInvoiceDetailByBillingRate.
        /// </summary>
        public  bool DeleteByFKBillingRate(int vintFK)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDeleteByFKForInvoiceDetailByBillingRate";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();

            
            
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }

        /// <summary>
        /// Same delete-by-foreign-key flow through
        /// spDeleteByFKForInvoiceDetailByPayAdditionDeduction. Like every method here that owns its
        /// connection, it closes that connection in finally whether the procedure succeeds or
        /// throws.
        /// </summary>
        public  bool DeleteByFKPayAdditionDeduction(int vintFK)
        {
        bool blnSuccess = true;
    
        string sqlstm = "";
    
        string sqlcnct = "";
        int intNbrRows = 0;
        SqlConnection sqlcn = null;
        try
        {
            clsConnection conn = new clsConnection();
            blnSuccess = conn.GetConnectionString( ref sqlcnct);
            sqlcn = new SqlConnection(sqlcnct);
            
            SqlCommand sqlcmd = new SqlCommand();
            sqlcmd.CommandType = System.Data.CommandType.StoredProcedure;
            
            sqlstm = "spDeleteByFKForInvoiceDetailByPayAdditionDeduction";
            sqlcmd.CommandText = sqlstm;
            
            sqlcmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
            sqlcmd.Connection = sqlcn;
            sqlcn.Open();

            
            
            intNbrRows = sqlcmd.ExecuteNonQuery();
            if (intNbrRows == 0)
            {
            blnSuccess = false;
            }
            sqlcn.Close();
        }
        catch (SqlException sExc)
        {
            blnSuccess = false;
            throw sExc;        
        }
        catch (Exception exc)
        {
            blnSuccess = false;
            throw exc;  
         }
        
        finally
        {
            if (sqlcn != null)
            {
            sqlcn.Close();
            }
        }
        return blnSuccess;
        }


    }
}
