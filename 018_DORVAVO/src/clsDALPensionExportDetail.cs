/*
 * Reads and writes rows of the pension export detail table through named SQL Server stored
 * procedures, moving data in and out as a typed dataset table or typed row. Each standalone method
 * looks up a connection string with clsConnection, builds a stored-procedure command, opens its
 * own connection, runs the command and closes the connection. The overloads that take a connection
 * and a transaction instead run on the caller's open connection, so several writes can share one
 * transaction. For inserts and updates, clsDALPensionExportDetailParameter builds the parameters
 * from the typed row and is told which operation is running; the key-based methods add their
 * single Int parameter themselves. The bool result reports whether rows were found or changed, and
 * every failure is rethrown to the caller instead of being returned.
 */
#region StandardUsingStatements

using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

#endregion


namespace DORVAVO
{
  #region Class clsDALPensionExportDetail

	///<summary> DAL class for main table : tblPensionExportDetail.
  ///  has methods  : 
  ///    - SelectRow            : select a single row by PK.
  ///    - SelectRows           : select all rows.
  ///    - DeleteRow            : delete a single row.
  ///    - DeleteRows           : delete all rows.
  ///    - InsertRow            : insert a single row.
  ///    - UpdateRow            : update a single row.
  ///    - SelectByFK___        : select by FK.
  ///</summary>
  public class clsDALPensionExportDetail
  {

    //Methods
    ///<summary> Method select single row of PensionExportDetail by PK.</summary>
    public bool SelectRow(int vintPK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
    {
      // Result flag: it starts true, is then replaced by the connection-string lookup's result,
      // and turns false only when the procedure returns no rows.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      // Every path through this try either returns the flag or rethrows, and the same shape
      // repeats in each method below.
      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        // The lookup writes the connection string into the ref variable, and its bool becomes the
        // provisional return value; execution goes on whichever value it returns.
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
		    cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spSelect1PensionExportDetail";
        // With CommandType.StoredProcedure, CommandText is taken as a procedure name and
        // parameters are bound by name, so "@lngPK" must match the procedure's declared parameter
        // exactly.
        cmmd.CommandText = strSql;

        //Params
		    cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
        cmmd.Connection = cnn;
        // The connection must be open before ExecuteReader; the command gets its connection only
        // on the line above.
        cnn.Open();
        
        
        //Load datatable.
        rdtPensionExportDetail.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count
        if (rdtPensionExportDetail.Rows.Count == 0)
        {
          // DataTable.Load merges into whatever the table already holds, so the count also
          // includes rows the caller loaded earlier. When an empty table is passed in, zero rows
          // means no row has key vintPK, and the method returns false instead of throwing.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        // Both catches set the flag and rethrow, so a database or other error reaches the caller
        // as an exception and never as a false return; false comes back only in the zero-row case.
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }
    
    
    ///<summary> Method select all rows of table PensionExportDetail.</summary>
    public bool SelectRows(ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
		{
		  // Same pattern as the single-row select, but with no parameters. Here false means the
		  // procedure returned nothing at all, when the table passed in started empty.
		  bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spSelectAllPensionExportDetail";
        cmmd.CommandText = strSql;

        cmmd.Connection = cnn;
        // A connection string that the lookup left unusable surfaces here as an exception from
        // Open, which the catches pass on.
        cnn.Open();
        
        
        //Load datatable.
        rdtPensionExportDetail.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count
        if (rdtPensionExportDetail.Rows.Count == 0)
        {
          // Because Load adds to existing rows, this check can only see an empty result when the
          // caller supplies an empty table.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

			return blnFound;
		}
    

    ///<summary> Method delete single row of PensionExportDetail by PK.</summary>
    public bool DeleteRow(int vintPK)
    {
      // False here means nothing was deleted, not that the call failed.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDelete1PensionExportDetail";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
        cmmd.Connection = cnn;
        cnn.Open();
        // ExecuteNonQuery returns the number of rows affected, so 0 means no row had key vintPK
        // and the method returns false. If the procedure suppresses row counts, the call returns
        // -1, which is not 0, so the result stays true.
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }

    
    ///<summary> Method delete all rows of table PensionExportDetail.</summary>
    public bool DeleteRows()
		{
		  // Deletes through a procedure that takes no parameters.
		  bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDeleteAllPensionExportDetail";
        cmmd.CommandText = strSql;

        cmmd.Connection = cnn;
        cnn.Open();
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        // If the table is already empty, nothing is deleted and the count is 0, so the method
        // returns false even though the call succeeded.
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

			return blnFound;
    }

    ///<summary> Method insert a row into PensionExportDetail.
    ///  for composition.</summary>
    public bool InsertRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref int rintPKRowJustInserted)
    {
      // Nothing on the success path sets this false, so the return is simply the connection-string
      // lookup's result; the new key comes back through rintPKRowJustInserted.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
      // SetParameter receives the command by ref and fills its parameters from
      // vdrPensionExportDetail; the Insert value selects which set of parameters it adds.
      clsDALPensionExportDetailParameter clsDALPensionExportDetailParameter = new clsDALPensionExportDetailParameter();

      try        
      {
        //Get connection string.
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection.
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spInsertPensionExportDetail";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPensionExportDetailParameter.SetParameter(ref cmmd, vdrPensionExportDetail, clsEnum.enmSQLOperation.Insert);
        cmmd.Connection = cnn;
        cnn.Open();
        // ExecuteScalar returns the first column of the first row the procedure selects. The
        // unboxing cast needs that value to be a non-null int: null throws NullReferenceException
        // and another numeric type, such as decimal, throws InvalidCastException, and either one
        // reaches the caller.
        rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }

    ///<summary> Method overload to insert a row into PensionExportDetail.
    ///  for composition.</summary>
    public bool InsertRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      // This overload never looks up a connection string and never opens or closes a connection.
      // rcnn must already be open, rtrn must belong to it, and commit or rollback stays with the
      // caller.
      bool blnFound = true;
      string strSql = "";
      clsDALPensionExportDetailParameter clsDALPensionExportDetailParameter = new clsDALPensionExportDetailParameter();

      try        
      {
        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spInsertPensionExportDetail";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPensionExportDetailParameter.SetParameter(ref cmmd, vdrPensionExportDetail, clsEnum.enmSQLOperation.Insert);
        cmmd.Connection = rcnn;
        // SqlClient refuses to run a command on a connection that has a pending local transaction
        // unless Transaction is set to that transaction, so both assignments are needed for the
        // insert to join the caller's work.
        cmmd.Transaction = rtrn;
        // The returned key has the same int requirement as the standalone insert; if the cast
        // throws, the transaction is left open for the caller to roll back.
        rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      // Always true when the method returns normally, since only the catches, which rethrow,
      // change the flag.
      return blnFound;
    }
    

    ///<summary> Method update information about PensionExportDetail
    ///  in DB.</summary>
    public bool UpdateRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail)
    { 
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
      // Holds the affected-row count from ExecuteNonQuery; it starts at 0 but is always
      // overwritten before it is tested.
      int intNoRowChanged = 0;
      clsDALPensionExportDetailParameter clsDALPensionExportDetailParameter = new clsDALPensionExportDetailParameter();

      try        
      {
        //Get connection string.
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection.
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spUpdatePensionExportDetail";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPensionExportDetailParameter.SetParameter(ref cmmd, vdrPensionExportDetail, clsEnum.enmSQLOperation.Update);
        cmmd.Connection = cnn;
        cnn.Open();
        intNoRowChanged = cmmd.ExecuteNonQuery();
        // A count of 0 means the procedure matched no row for the key carried in the typed row,
        // and the method returns false. Any positive count, or -1 when row counts are suppressed,
        // returns true.
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }

    ///<summary> Method overload update information about PensionExportDetail
    ///  in DB.</summary>
    public bool UpdateRow(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    { 
      // Same zero-row rule as the standalone update, but on the caller's connection and
      // transaction. A false result rolls nothing back, so the caller decides whether to abandon
      // the transaction.
      bool blnFound = true;
      string strSql = "";
      int intNoRowChanged = 0;
      clsDALPensionExportDetailParameter clsDALPensionExportDetailParameter = new clsDALPensionExportDetailParameter();

      try        
      {
        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spUpdatePensionExportDetail";
        cmmd.CommandText = strSql;

        //Parameters.
        clsDALPensionExportDetailParameter.SetParameter(ref cmmd, vdrPensionExportDetail, clsEnum.enmSQLOperation.Update);
        cmmd.Connection = rcnn;
        // Needed for the same reason as in the transactional insert: without it, execution fails
        // while rtrn is pending on rcnn.
        cmmd.Transaction = rtrn;
        intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          // The caller must check this false itself; no exception is raised when the update
          // matches nothing.
          blnFound = false;
        }
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }
    
    
    ///<summary> Method select by FK method for PensionExportDetail</summary>
    public bool SelectByFKPensionExport(int vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
    {
      // Returns every detail row whose foreign key equals vintFK, passed as "@lngFK". The three FK
      // selects differ only in the procedure they call.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spSelectByFKForPensionExportDetailByPensionExport";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();

        //Load datatable.
        rdtPensionExportDetail.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count.
        if (rdtPensionExportDetail.Rows.Count == 0)
        {
          // Zero rows means no detail row references that key, when an empty table was passed in.
          // Rows already in the table stay there, and the loaded rows are merged into them.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }


    ///<summary> Method select by FK method for PensionExportDetail</summary>
    public bool SelectByFKPensionExportField(int vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
    {
      // Same flow as the select by the first foreign key, filtered through its own procedure.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spSelectByFKForPensionExportDetailByPensionExportField";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();

        //Load datatable.
        rdtPensionExportDetail.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count.
        if (rdtPensionExportDetail.Rows.Count == 0)
        {
          // Returns false for a key with no referencing detail rows, under the same empty-table
          // condition as the other selects.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }


    ///<summary> Method select by FK method for PensionExportDetail</summary>
    public bool SelectByFKPensionExportGroup(int vintFK, ref dstPensionExportDetail.tblPensionExportDetailDataTable rdtPensionExportDetail)
    {
      // Same flow again, with the third FK procedure.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";

      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name.
        strSql = "spSelectByFKForPensionExportDetailByPensionExportGroup";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();

        //Load datatable.
        rdtPensionExportDetail.Load(cmmd.ExecuteReader());
        //No better indicator of not found in this instance so use .count.
        if (rdtPensionExportDetail.Rows.Count == 0)
        {
          // Follows the same found rule as the other FK selects.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }


    ///<summary> Method delete by FK method for PensionExportDetail</summary>
    public bool DeleteByFKPensionExport(int vintFK)
    {
      // Removes every detail row carrying this foreign key in one procedure call.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
  
      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDeleteByFKForPensionExportDetailByPensionExport";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        // Returns false when 0 rows are affected because no row referenced the key; any other
        // count returns true, whether one row or many were removed.
        if (intNoRowChanged == 0)
        {
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }


    ///<summary> Method delete by FK method for PensionExportDetail</summary>
    public bool DeleteByFKPensionExportField(int vintFK)
    {
      // Bulk delete by the second foreign key, with the same flow and result rule.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
  
      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDeleteByFKForPensionExportDetailByPensionExportField";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          // A key with no detail rows returns false here without raising an error.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }


    ///<summary> Method delete by FK method for PensionExportDetail</summary>
    public bool DeleteByFKPensionExportGroup(int vintFK)
    {
      // Bulk delete by the third foreign key, with the same flow and result rule.
      bool blnFound = true;
      string strSql = "";
      string strHrsDBConString = "";
  
      try        
      {
        //Get connection string
        clsConnection clsConnection = new clsConnection();
        blnFound = clsConnection.GetConnectionString(ref strHrsDBConString);

        //Open connection
        SqlConnection cnn = new SqlConnection(strHrsDBConString);

        SqlCommand cmmd = new SqlCommand();
        cmmd.CommandType = CommandType.StoredProcedure;
        //Stored Proc name
        strSql = "spDeleteByFKForPensionExportDetailByPensionExportGroup";
        cmmd.CommandText = strSql;

        //Params
        cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmmd.Connection = cnn;
        cnn.Open();
        int intNoRowChanged = cmmd.ExecuteNonQuery();
        if (intNoRowChanged == 0)
        {
          // As in the other deletes, false only signals that no rows matched; database errors
          // arrive as exceptions instead.
          blnFound = false;
        }
        cnn.Close();
        
      }
      catch (SqlException sex)
      {
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        blnFound = false;
        throw ex;
      }

      return blnFound;
    }
    
  }
  #endregion
}
