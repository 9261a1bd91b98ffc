/*
 * Reads, writes and deletes tblEmployeeSPP rows through stored procedures, one procedure per
 * method. Each method that manages its own connection follows the same path. clsConnection
 * supplies the connection string, a new SqlConnection and a stored-procedure SqlCommand are built,
 * and keys or row values are bound. The connection is opened just before execution and closed once
 * the result is read. Row values for inserts and updates are bound by
 * clsDALEmployeeSPPParameter.SetParameter. The overloads taking rcnn and rtrn run on the caller's
 * open connection inside its transaction, so several writes can commit or roll back together. Data
 * comes back through ref arguments, the bool reports empty outcomes, and errors are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
  public class clsDALEmployeeSPP
  {
    /// <summary>
    /// Loads the row with key vintPK into rdtEmployeeSPP through spSelect1EmployeeSPP. The result
    /// starts as GetConnectionString's return and becomes false when the table holds no rows after
    /// the load. A missing key therefore gives false, not an exception.
    /// </summary>
    public bool SelectRow(int vintPK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spSelect1EmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        // DataTable.Load merges the reader's rows into the caller's table and keeps rows already
        // there, so the count test below counts those as well. If the table already held rows, the
        // method returns true even when the key matched nothing.
        rdtEmployeeSPP.Load(objSQLCommand.ExecuteReader());
        if (rdtEmployeeSPP.Rows.Count == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Fills rdtEmployeeSPP with whatever spSelectAllEmployeeSPP returns, with no parameter bound.
    /// The result is false only if the table is still empty after the load.
    /// </summary>
    public bool SelectRows(ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spSelectAllEmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        rdtEmployeeSPP.Load(objSQLCommand.ExecuteReader());
        if (rdtEmployeeSPP.Rows.Count == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Deletes the row with key vintPK. ExecuteNonQuery reports the rows affected, so a key that
    /// matches nothing returns false. A procedure that turns off row counts reports -1, which
    /// passes this check as true.
    /// </summary>
    public bool DeleteRow(int vintPK)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;
      int intNumRowsAffected = 0;

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spDelete1EmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;
        objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        intNumRowsAffected = objSQLCommand.ExecuteNonQuery();
        if (intNumRowsAffected == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Runs spDeleteAllEmployeeSPP with no parameters. An affected count of 0 returns false even
    /// though no error occurred.
    /// </summary>
    public bool DeleteRows()
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;
      int intNumRowsAffected = 0;

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spDeleteAllEmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        intNumRowsAffected = objSQLCommand.ExecuteNonQuery();
        if (intNumRowsAffected == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Inserts vdrEmployeeSPP and passes the new key back through rintPKRowJustInserted. No row
    /// count is checked, so the bool is just GetConnectionString's return.
    /// </summary>
    public bool InsertRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = "";
      string strSQLConnection = string.Empty;
      clsDALEmployeeSPPParameter objclsDALEmployeeSPPParameter = new clsDALEmployeeSPPParameter();

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();
  
        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spInsertEmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        
        // The row reaches the command only through this call, so it must come before the execute.
        // Insert is passed as the operation.
        objclsDALEmployeeSPPParameter.SetParameter(ref objSQLCommand, vdrEmployeeSPP, clsEnum.enmSQLOperation.Insert);

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        // ExecuteScalar returns the first column of the first row, so spInsertEmployeeSPP must
        // return the new key there as an int. A NULL, no row at all, or a value of another numeric
        // type makes this cast throw after the procedure has already run.
        rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
        objSQLConnection.Close();

      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Runs the same insert on the caller's connection and transaction. This overload neither
    /// opens, closes, commits nor rolls back. The caller must open rcnn, begin rtrn on it, and
    /// finish the transaction after all its writes.
    /// </summary>
    public bool InsertRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = "";
      clsDALEmployeeSPPParameter objclsDALEmployeeSPPParameter = new clsDALEmployeeSPPParameter();

      try
      {
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spInsertEmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objclsDALEmployeeSPPParameter.SetParameter(ref objSQLCommand, vdrEmployeeSPP, clsEnum.enmSQLOperation.Insert);

        objSQLCommand.Connection = rcnn;
        // SqlClient refuses to execute a command on a connection with a pending local transaction
        // unless the command's Transaction is set to that transaction, so this assignment is
        // required.
        objSQLCommand.Transaction = rtrn;

        rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// No key argument is passed, so whatever identifies the row must come from the parameters
    /// SetParameter binds for Update. Zero affected rows return false.
    /// </summary>
    public bool UpdateRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;
      int intNumRowsAffected = 0;
      clsDALEmployeeSPPParameter objclsDALEmployeeSPPParameter = new clsDALEmployeeSPPParameter();

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spUpdateEmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objclsDALEmployeeSPPParameter.SetParameter(ref objSQLCommand, vdrEmployeeSPP, clsEnum.enmSQLOperation.Update);

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        intNumRowsAffected = objSQLCommand.ExecuteNonQuery();
        if (intNumRowsAffected == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Transactional update on rcnn under rtrn. There is no connection-string lookup, so the result
    /// is true unless ExecuteNonQuery reports zero rows.
    /// </summary>
    public bool UpdateRow(dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      int intNumRowsAffected = 0;
      clsDALEmployeeSPPParameter objclsDALEmployeeSPPParameter = new clsDALEmployeeSPPParameter();

      try
      {
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spUpdateEmployeeSPP";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objclsDALEmployeeSPPParameter.SetParameter(ref objSQLCommand, vdrEmployeeSPP, clsEnum.enmSQLOperation.Update);

        objSQLCommand.Connection = rcnn;
        objSQLCommand.Transaction = rtrn;
        intNumRowsAffected = objSQLCommand.ExecuteNonQuery();
        if (intNumRowsAffected == 0)
        {
          blnSuccess = false;
        }
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spSelectByFKForEmployeeSPPByEmployee";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        rdtEmployeeSPP.Load(objSQLCommand.ExecuteReader());
        if (rdtEmployeeSPP.Rows.Count == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }

    /// <summary>
    /// Deletes all rows for the employee key vintFK in a single procedure call. A false result only
    /// means nothing was deleted, which is the expected outcome for an employee with no rows.
    /// </summary>
    public bool DeleteByFKEmployee(int vintFK)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;
      int intNumRowsAffected = 0;

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spDeleteByFKForEmployeeSPPByEmployee";
        objSQLCommand.CommandText = strSQLStoredProcedure;
        objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        intNumRowsAffected = objSQLCommand.ExecuteNonQuery();
        if (intNumRowsAffected == 0)
        {
          blnSuccess = false;
        }
        objSQLConnection.Close();
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }
  }
}
