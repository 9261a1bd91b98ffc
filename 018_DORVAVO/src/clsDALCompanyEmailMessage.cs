#region "Comments"

// Purpose:			Methods to access the data for the CompanyEmailMessage table (Data Access Layer)

#endregion

#region "Imports"

using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using static DORVAVO.Datasets.Standard.dstCompanyEmailMessage;
using static DORVAVO.Datasets.Extended.dstxCompanyEmailMessageForDGV;

#endregion


namespace DORVAVO
{
        
/// <summary>
/// Reads and writes the company email message table by running one SQL Server stored procedure per
/// method. Every method except the InsertRow and UpdateRow overloads that take a connection and a
/// transaction gets a connection string from clsConnection, opens its own SqlConnection, runs the
/// command and then closes it. The two transactional overloads leave opening, closing and
/// committing to the caller, so several writes can share one transaction. Select methods fill a
/// typed DataTable passed in by ref and report false when it ends up empty, while delete and update
/// methods report false when no row was affected. Errors never become a false result: every catch
/// block rethrows.
/// </summary>
public class clsDALCompanyEmailMessage
{
   
    public bool SelectCompanyEmailMessageByRecipientAndFeature(int lngenmRecipient, int lngenmFeature, int lngFKCompany, ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtEmailMessage)
    // From clsDMLCompanyMessage.  
    //parameters: enmRecipient, enmFeatureAction, lngFKCompany are parameters.  
    
    {
        // The result starts as true and is replaced by the connection lookup's result. After that
        // it is only ever lowered, so true needs both a connection string lookup that reported
        // true and at least one row in the table.
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);

            SqlCommand cmd = new SqlCommand();
            // With CommandType.StoredProcedure, CommandText is read as a procedure name, so
            // strStoredProc must name a procedure that exists in the database.
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spxSelectCompanyEmailMessageByRecipientAndFeature";
            cmd.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = lngenmRecipient;
            cmd.Parameters.Add("@lngenmFeatureAction", SqlDbType.Int).Value = lngenmFeature;
            cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = lngFKCompany;
            cmd.CommandText = strStoredProc;
            cmd.Connection = conn;

            conn.Open();

            // DataTable.Load adds or merges the reader's rows into whatever the table already
            // holds. The zero-row check below therefore counts rows left over from earlier loads,
            // and a table passed in with rows already in it yields true even if the procedure
            // returned nothing.
            rdtEmailMessage.Load(cmd.ExecuteReader());

            if (rdtEmailMessage.Rows.Count == 0)
            {
                success = false;
            }
            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            // throw; rethrows the same exception with its original stack trace, so the caller
            // receives the SqlException itself rather than a false result.
            throw;
        }
        catch (System.Exception exc)
        {
            DataRow[] rdr = rdtEmailMessage.GetErrors();
            success = false;
            throw;
        }
        return success;
    }

        /// <summary>
        /// Loads the grid rows for one company from spxSelectCompanyEmailMessagesForDGV. It fills
        /// the extended spxSelectCompanyEmailMessagesForDGVDataTable rather than
        /// tblCompanyEmailMessage. It returns false, as the lookup above does, when the connection
        /// string lookup reports false or the table has no rows after loading.
        /// </summary>
        public bool SelectCompanyEmailMessagesForDGV(int lngFKCompany, ref spxSelectCompanyEmailMessagesForDGVDataTable rdtEmailMessage)
    // From clsHelper.FillMessagesDGVs.  Used for getting data to show on the DGV on frmMain for TALMEVIK merge emails.  
    //parameters: lngFKCompany is parameter.  

    {
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);

            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spxSelectCompanyEmailMessagesForDGV";
            cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = lngFKCompany;
            cmd.CommandText = strStoredProc;
            cmd.Connection = conn;

            conn.Open();

            // This Load has the same adding behaviour as the other selects, so callers that
            // refresh the grid data with a table that already holds rows keep those rows unless
            // they clear the table first.
            rdtEmailMessage.Load(cmd.ExecuteReader());

            if (rdtEmailMessage.Rows.Count == 0)
            {
                success = false;
            }
            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception exc)
        {
            DataRow[] rdr = rdtEmailMessage.GetErrors();
            success = false;
            throw;
        }
        return success;
    }

    public bool SelectRow(int vintPK, ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
    {

        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);

            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spSelect1CompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
            cmd.Connection = conn;

            conn.Open();

            rdtCompanyEmailMessage.Load(cmd.ExecuteReader());


            if (rdtCompanyEmailMessage.Rows.Count == 0)
            {
                success = false;
            }
            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception exc)
        {
            DataRow[] rdr = rdtCompanyEmailMessage.GetErrors();
            success = false;
            throw;
        }
        return success;

    }

    /// <summary>
    /// Loads the whole table with no filter. A false result can simply mean the table is empty, or
    /// that the connection string lookup reported false; a database error arrives as an exception
    /// instead.
    /// </summary>
    public bool SelectRows(ref dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
    {
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);

            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spSelectAllCompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            cmd.Connection = conn;

            conn.Open();
            rdtCompanyEmailMessage.Load(cmd.ExecuteReader());

            if (rdtCompanyEmailMessage.Rows.Count == 0)
            {
                success = false;
            }

            conn.Close();


        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception exc)
        {
            DataRow[] rdr = rdtCompanyEmailMessage.GetErrors();
            success = false;
            throw;
        }
        return success;
    }

    /// <summary>
    /// Deletes one row by primary key. It returns false when ExecuteNonQuery reports 0 rows, for
    /// example when the key is already gone.
    /// </summary>
    public bool DeleteRow(int vintPK)
    {
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        int intRowsAffected = 0;
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spDelete1CompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
            cmd.Connection = conn;

            conn.Open();

            intRowsAffected = cmd.ExecuteNonQuery();

            // Only a count of exactly 0 lowers the result, so any other count, including a
            // negative one, leaves the value set by the connection lookup.
            if ((intRowsAffected == 0))
            {
                success = false;
            }

            conn.Close();

        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;

    }

    /// <summary>
    /// Removes every row through spDeleteAllCompanyEmailMessage, with no parameters. On a table
    /// that is already empty the count is 0 and the result is false, so false here only says that
    /// nothing was deleted.
    /// </summary>
    public bool DeleteRows()
    {

        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        int intRowsAffected = 0;
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spDeleteAllCompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            cmd.Connection = conn;

            conn.Open();

            intRowsAffected = cmd.ExecuteNonQuery();
            // For example, three rows deleted gives a count of 3 and a result of true, while an
            // empty table gives 0 and false.
            if ((intRowsAffected == 0))
            {
                success = false;
            }
            conn.Close();

        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;

    }

    /// <summary>
    /// Inserts one row on its own connection and writes the new key into rintPKRowJustInserted. The
    /// returned value is just the connection lookup's result: there is no row-count check, so a
    /// failed insert shows up only as an exception.
    /// </summary>
    public bool InsertRow(tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref int rintPKRowJustInserted)
    {

        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        clsDALCompanyEmailMessageParameter objcblparam = new clsDALCompanyEmailMessageParameter();
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spInsertCompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            // No parameters are added in this method. SetParameter receives the command by ref,
            // together with the row and the Insert operation, and the procedure's parameters come
            // from that call.
            objcblparam.SetParameter(ref cmd, vdrCompanyEmailMessage, clsEnum.enmSQLOperation.Insert);
            cmd.Connection = conn;

            // Once the connection is open, ExecuteScalar reads the first column of the first row
            // that the procedure returns, and the int cast unboxes it. The procedure must
            // therefore return the new key as an Int32; a null or a value of any other type
            // throws, and rintPKRowJustInserted then keeps its old value.
            conn.Open();

            //this statement works for mssql, but for oracle -1 is returned.
            rintPKRowJustInserted = (int)cmd.ExecuteScalar();

            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;
    }

    /// <summary>
    /// Runs the same insert on the caller's connection and inside the caller's transaction. The
    /// caller must open rcnn first and pass a transaction started on that connection. Commit or
    /// rollback stays with the caller. rcnn and rtrn are taken by ref but never reassigned, and the
    /// result is true unless an exception is thrown.
    /// </summary>
    public bool InsertRow(tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref int rintPKRowJustInserted,  ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        // This overload provides connection and transaction. 
        bool success = true;
        string strStoredProc = "";
        clsDALCompanyEmailMessageParameter objCompanyEmailMessageparam = new clsDALCompanyEmailMessageParameter();
        try
        {
            
            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spInsertCompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            objCompanyEmailMessageparam.SetParameter(ref cmd, vdrCompanyEmailMessage, clsEnum.enmSQLOperation.Insert);
            cmd.Connection = rcnn;
            // SqlCommand will not run on a connection that has an open local transaction unless
            // Transaction is set to that transaction. Here, as in the other overload, the
            // ExecuteScalar result must be an Int32 for the cast to succeed.
            cmd.Transaction = rtrn;

            //this statement works for mssql, but for oracle -1 is returned.
            rintPKRowJustInserted = (int)cmd.ExecuteScalar();

        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;
    }

    /// <summary>
    /// Updates one row on its own connection, with the parameters supplied by SetParameter for the
    /// Update operation. It returns false when the procedure affects no row, for example when
    /// nothing matches the row it was given, and true also needs the connection string lookup to
    /// have reported true.
    /// </summary>
    public bool UpdateRow(tblCompanyEmailMessageRow vdrCompanyEmailMessage)
    {
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        int intRowsAffected = 0;
        clsDALCompanyEmailMessageParameter objcblparam = new clsDALCompanyEmailMessageParameter();
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spUpdateCompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            objcblparam.SetParameter(ref cmd, vdrCompanyEmailMessage, clsEnum.enmSQLOperation.Update);
            cmd.Connection = conn;

            conn.Open();

            //this statement works for mssql, but for oracle -1 is returned.
            intRowsAffected = cmd.ExecuteNonQuery();


            if ((intRowsAffected == 0))
            {
                success = false;
            }

            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;
    }

    /// <summary>
    /// The existing comment covers connection handling. A count of 0 returns false but does not
    /// roll anything back, so the caller decides whether to commit or undo the other work done in
    /// the same transaction.
    /// </summary>
    public bool UpdateRow(tblCompanyEmailMessageRow vdrCompanyEmailMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        // This overload takes connection and transaction properties.  It does not open or close the connection.
        bool success = true;
        string strStoredProc = "";
        int intRowsAffected = 0;
        clsDALCompanyEmailMessageParameter objCompanyEmailMessageparam = new clsDALCompanyEmailMessageParameter();
        try
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spUpdateCompanyEmailMessage";
            cmd.CommandText = strStoredProc;
            objCompanyEmailMessageparam.SetParameter(ref cmd, vdrCompanyEmailMessage, clsEnum.enmSQLOperation.Update);
            cmd.Connection = rcnn;
            cmd.Transaction = rtrn;

            //this statement works for mssql, but for oracle -1 is returned.
            intRowsAffected = cmd.ExecuteNonQuery();


            // rtrn stays open whichever way this check goes; only the caller's commit or rollback
            // ends it.
            if ((intRowsAffected == 0))
            {
                success = false;
            }

        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;
    }

        public bool SelectByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
    {

        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);

            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spSelectByFKForCompanyEmailMessageByCompany";
            cmd.CommandText = strStoredProc;
            cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
            cmd.Connection = conn;

            conn.Open();

            rdtCompanyEmailMessage.Load(cmd.ExecuteReader());


            if (rdtCompanyEmailMessage.Rows.Count == 0)
            {
                success = false;
            }
            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception exc)
        {
            DataRow[] rdr = rdtCompanyEmailMessage.GetErrors();
            success = false;
            throw;
        }
        return success;

    }
    
        public bool SelectByFKEmailMessage(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyEmailMessage.tblCompanyEmailMessageDataTable rdtCompanyEmailMessage)
    {

        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);

            SqlCommand cmd = new SqlCommand();
            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spSelectByFKForCompanyEmailMessageByEmailMessage";
            cmd.CommandText = strStoredProc;
            cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
            cmd.Connection = conn;

            conn.Open();

            rdtCompanyEmailMessage.Load(cmd.ExecuteReader());


            if (rdtCompanyEmailMessage.Rows.Count == 0)
            {
                success = false;
            }
            conn.Close();
        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception exc)
        {
            DataRow[] rdr = rdtCompanyEmailMessage.GetErrors();
            success = false;
            throw;
        }
        return success;

    }
    public bool DeleteByFKCompany(int vintFK)
    {
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        int intRowsAffected = 0;
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spDeleteByFKForCompanyEmailMessageByCompany";
            cmd.CommandText = strStoredProc;
            cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
            cmd.Connection = conn;

            conn.Open();

            intRowsAffected = cmd.ExecuteNonQuery();

            if ((intRowsAffected == 0))
            {
                success = false;
            }

            conn.Close();

        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;

    }    
    
    /// <summary>
    /// Deletes all rows whose email message foreign key equals vintFK. As in DeleteByFKCompany,
    /// false means the affected count was 0, and any database error comes back as a rethrown
    /// exception.
    /// </summary>
    public bool DeleteByFKEmailMessage(int vintFK)
    {
        bool success = true;
        string strStoredProc = "";
        string strConnection = "";
        int intRowsAffected = 0;
        try
        {
            clsConnection objConfig = new clsConnection();
            success = objConfig.GetConnectionString(ref strConnection);
            SqlConnection conn = new SqlConnection(strConnection);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = CommandType.StoredProcedure;
            strStoredProc = "spDeleteByFKForCompanyEmailMessageByEmailMessage";
            cmd.CommandText = strStoredProc;
            cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
            cmd.Connection = conn;

            conn.Open();

            intRowsAffected = cmd.ExecuteNonQuery();

            if ((intRowsAffected == 0))
            {
                success = false;
            }

            conn.Close();

        }
        catch (SqlException)
        {
            success = false;
            throw;
        }
        catch (System.Exception)
        {
            success = false;
            throw;
        }
        return success;

    }
    
}
}
