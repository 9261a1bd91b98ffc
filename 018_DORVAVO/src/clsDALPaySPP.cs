using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
  /// <summary>
  /// Data access for shared-parental-pay rows. Each method without a connection argument opens its
  /// own connection for a single stored procedure call; the overloads that take a connection and
  /// transaction use the caller's instead.
  /// </summary>
  public class clsDALPaySPP // Data Access Layer
  {
    #region "Selects"
    // select for overloaded method
    public bool SelectRow(int vintPK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
    {
      // Ends up true only if the connection string lookup succeeded and at least one row is in the
      // table after loading.
      bool blnFound = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = ""; //The connection string for the database

        // The result of the lookup becomes the starting return value, so a failed lookup still
        // reports false even when rows load.
        blnFound = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spSelect1PaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name
        // add the parameter for the specific select command from the parameter class
        cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
        cmd.Connection = cnn;  // assign the connection to the command             

        try
        {
        cnn.Open(); // open the connection
        // DataTable.Load adds to whatever rows the caller's table already holds rather than
        // replacing them. With a primary key on the table, matching rows are merged.
        rdtPaySPP.Load(cmd.ExecuteReader()); // execute the command, to load the class

        // clean up
        if (rdtPaySPP.Rows.Count == 0)
        {
          blnFound = false;
        }
        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnFound = false;
        // Callers get both the exception and, on success, a boolean. A false return means either
        // no rows or a failed connection string lookup, never an error.
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnFound = false;
        throw ex;
      }
      return blnFound;
    }

    // select for overloaded method
    public bool SelectRows(ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
    {
      // Same return rule as SelectRow. True means the lookup succeeded and the table is not empty
      // afterwards.
      bool blnFound = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = ""; //The connection string for the database

        blnFound = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spSelectAllPaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name
        cmd.Connection = cnn;  // assign the connection to the command             

        try
        {
        cnn.Open(); // open the connection
        // Every row returned by the procedure is loaded into the caller's table, added to any rows
        // it already had.
        rdtPaySPP.Load(cmd.ExecuteReader()); // execute the command, to load the class

        // clean up
        if (rdtPaySPP.Rows.Count == 0)
        {
          blnFound = false;
        }
        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnFound = false;
        throw ex;
      }
      return blnFound;
    }

    #endregion "Selects"

    #region "Deletes"

    // delete for overloaded method
    public bool DeleteRow(int vintPK)
    {
      // False when the lookup fails or when the procedure reports that no rows were affected.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      int intErrorReturn = 0; // Error code returned

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = "";

        blnAns = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spDelete1PaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name
        // add the parameter for the specific delete command from the parameter class
        cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
        cmd.Connection = cnn; // assign the connection to the command            

        // execute
        try
        {
        cnn.Open(); // open the connection
        // ExecuteNonQuery gives the affected-row count. A key that matches nothing yields 0 and a
        // false return, not an exception.
        intErrorReturn = cmd.ExecuteNonQuery(); // execute the command        

        // Any nonzero count, including a negative one, is treated as success.
        if (intErrorReturn == 0)
        {
          blnAns = false;
        }
        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }

    // delete for overloaded method
    public bool DeleteRows()
    {
      // Same rule as DeleteRow, applied to a procedure taking no parameters.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      int intErrorReturn = 0; // Error code returned

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = "";

        blnAns = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spDeleteAllPaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name
        cmd.Connection = cnn; // assign the connection to the command            

        // execute
        try
        {
        cnn.Open(); // open the connection
        // An already empty table affects 0 rows, so this returns false even though nothing went
        // wrong.
        intErrorReturn = cmd.ExecuteNonQuery(); // execute the command        

        if (intErrorReturn == 0)
        {
          blnAns = false;
        }

        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }

    #endregion "Deletes"

    #region "Inserts"

    // insert for overloaded method
    public bool InsertRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted)
    {
      // The out key is written only when the call succeeds. On an exception the caller's variable
      // keeps its prior value.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      // Builds the insert parameters from the row. In the shown pension parameter class, null
      // columns get defaults rather than DBNull.
      clsDALPaySPPParameter DALPrmtr = new clsDALPaySPPParameter();

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = "";

        blnAns = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spInsertPaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name

        // parameters
        DALPrmtr.SetParameter(ref cmd, vdrPaySPP, clsEnum.enmSQLOperation.Insert); // add the parameters for the specific insert command
        cmd.Connection = cnn;  // assign the connection to the command            

        // execute
        try
        {
        cnn.Open(); // open the connection

        // The procedure must return the new key as an int in the first column of the first row. A
        // null or non-int result makes this cast throw.
        rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }

    // insert for overloaded method
    public bool InsertRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      // Runs inside the caller's transaction. The caller owns both the connection and the
      // transaction, which must already be open and associated with each other.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      clsDALPaySPPParameter DALPrmtr = new clsDALPaySPPParameter();

      try
      {
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spInsertPaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name

        // parameters
        DALPrmtr.SetParameter(ref cmd, vdrPaySPP, clsEnum.enmSQLOperation.Insert); // add the parameters for the specific insert command
        // Nothing here opens or closes the connection, or commits or rolls back. Those steps stay
        // with the caller so several writes can share one transaction.
        cmd.Connection = rcnn;
        // SqlClient rejects a command on a connection that has a pending transaction unless the
        // command is enlisted in it.
        cmd.Transaction = rtrn;

        // execute            
        rintPKRowJustInserted = (int)(cmd.ExecuteScalar());

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }

    #endregion "Inserts"

    #region "Updates"

    // update for overloaded method
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstPaySPP.tblPaySPPRow vdrPaySPP)
    {
      // False when the lookup fails or when no row matched the key carried in the row.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      int intErrorReturn = 0; // Error code returned
      clsDALPaySPPParameter DALPrmtr = new clsDALPaySPPParameter();

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = ""; //The connection string for the database

        blnAns = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spUpdatePaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name

        // parameters
        DALPrmtr.SetParameter(ref cmd, vdrPaySPP, clsEnum.enmSQLOperation.Update); // add the parameters for the specific update command
        cmd.Connection = cnn; // assign the connection to the command            

        // execute
        try
        {
        cnn.Open(); // open the connection
        // A row whose key no longer exists affects 0 rows and returns false rather than throwing.
        intErrorReturn = cmd.ExecuteNonQuery(); // execute the command        

        if (intErrorReturn == 0)
        {
          blnAns = false;
        }

        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }

    // update for overloaded method
    public bool UpdateRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      // Transactional update. The connection and transaction belong to the caller and are left
      // open here.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      int intErrorReturn = 0; // Error code returned
      clsDALPaySPPParameter DALPrmtr = new clsDALPaySPPParameter();

      try
      {
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spUpdatePaySPP";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name

        // parameters
        DALPrmtr.SetParameter(ref cmd, vdrPaySPP, clsEnum.enmSQLOperation.Update); // add the parameters for the specific update command
        cmd.Connection = rcnn;
        cmd.Transaction = rtrn;

        // execute               
        intErrorReturn = cmd.ExecuteNonQuery(); // execute the command        

        // A zero count is reported as false without aborting the caller's transaction. Deciding
        // whether to roll back is the caller's job.
        if (intErrorReturn == 0)
        {
          blnAns = false;
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }

    #endregion "Updates"

    #region "Select by Foreign Key Method"

    // select for overloaded method
    public bool SelectByFKPay(int vintFK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
    {
      // Loads every row tied to the given pay run. Same return rule as SelectRow, including rows
      // the table already held.
      bool blnFound = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = ""; //The connection string for the database

        blnFound = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spSelectByFKForPaySPPByPay";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name
        // add the parameter for the specific select command from the parameter class
        cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmd.Connection = cnn;  // assign the connection to the command             

        try
        {
        cnn.Open(); // open the connection
        rdtPaySPP.Load(cmd.ExecuteReader()); // execute the command, to load the class

        // clean up
        if (rdtPaySPP.Rows.Count == 0)
        {
          blnFound = false;
        }
        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnFound = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnFound = false;
        throw ex;
      }
      return blnFound;
    }

    #endregion "Select by Foreign Key Method"

    #region "Delete by Foreign Key Methods"

    // delete for overloaded method
    public bool DeleteByFKPay(int vintFK)
    {
      // Removes all rows for one pay run. Returns false when that pay run had none.
      bool blnAns = true; // Function return code
      string strSQLMsg = ""; // SQL message defined in stored procedure
      int intErrorReturn = 0; // Error code returned

      try
      {
        clsConnection Conn = new clsConnection();
        string strConn = "";

        blnAns = Conn.GetConnectionString(ref strConn);

        // Instantiate
        SqlConnection cnn = new SqlConnection(strConn); // define ADO.NET connection
        SqlCommand cmd = new SqlCommand(); // define ADO.NET command
        cmd.CommandType = CommandType.StoredProcedure; // define the command as a stored procedure
        strSQLMsg = "spDeleteByFKForPaySPPByPay";
        cmd.CommandText = strSQLMsg; // assign the SQL Server stored procedure name
        // add the parameter for the specific delete command from the parameter class
        cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
        cmd.Connection = cnn; // assign the connection to the command            

        // execute
        try
        {
        cnn.Open(); // open the connection
        // The count may cover several rows. Only zero is treated as failure.
        intErrorReturn = cmd.ExecuteNonQuery(); // execute the command        

        if (intErrorReturn == 0)
        {
          blnAns = false;
        }

        }
        finally
        {
          cnn.Close(); // close the connection
        }

      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        throw ex;
      }
      return blnAns;
    }
    #endregion "Delete by Foreign Key Methods"
  }
}
