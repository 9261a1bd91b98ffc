/*
 * Wraps the stored procedures behind the FPS submission rows: select one, select all, delete one,
 * delete all, insert, update, and select or delete by company or user key. Each method without a
 * connection argument gets a connection string from clsConnection, opens its own SqlConnection,
 * runs one stored-procedure command and then closes the connection. The two overloads that take a
 * connection and a transaction leave opening, committing and closing to the caller. Insert and
 * update pass column binding to clsDALReportFPSSubmissionParameter.SetParameter. A result of false
 * means zero rows were read or affected, while any exception is rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
  public class clsDALReportFPSSubmission
  {
    #region Select
    /// <summary>
    /// Fills the caller's typed table with the row whose key is vintPK, and returns true when the
    /// table holds at least one row afterwards. The rows are loaded into the instance the caller
    /// passes, and the ref argument is never reassigned. SelectRows, SelectByFKCompany and
    /// SelectByFKUser follow the same sequence with a different procedure and parameter.
    /// </summary>
    public bool SelectRow(int vintPK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        // The bool from the connection-string lookup becomes the provisional result. Only the
        // zero-row check below changes it afterwards, so a false here stays false even when rows
        // are found.
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spSelect1ReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        // The key goes to @lngPK as a 32-bit integer; the name must be one the procedure declares,
        // because stored-procedure parameters are matched by name.
        cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Load the Date and Close the Connection
        cnn.Open();
        // DataTable.Load reads the result set into the table, and its rows are added to any rows
        // the table already holds. The count checked next therefore includes earlier rows. For
        // example, a table passed in with 2 rows still gives true when the procedure returns none.
        rdtReportFPSSubmission.Load(cmd.ExecuteReader());

        //No Rows
        if (rdtReportFPSSubmission.Rows.Count == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        // Both catch blocks rethrow, so a failure reaches the caller as an exception rather than
        // as a false return. False comes only from the zero-row check or the connection-string
        // lookup.
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Loads every row the select-all procedure returns, binding no parameters. As in SelectRow,
    /// false means the caller's table is still empty after the load, not that the query failed.
    /// </summary>
    public bool SelectRows(ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spSelectAllReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Load the Date and Close the Connection
        cnn.Open();
        rdtReportFPSSubmission.Load(cmd.ExecuteReader());

        //No Rows
        if (rdtReportFPSSubmission.Rows.Count == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }
    #endregion Select


    #region Delete
    /// <summary>
    /// Deletes the row keyed by vintPK and reports whether the procedure affected any rows.
    /// </summary>
    public bool DeleteRow(int vintPK)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";
      int intRecordsAffected = 0;

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spDelete1ReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Execute the Command and Close the Connection
        cnn.Open();
        // ExecuteNonQuery returns the affected-row count reported by SQL Server. A procedure
        // running with NOCOUNT ON returns -1, which is not 0 and so reads as success here.
        // Deleting a key that no longer exists affects 0 rows and returns false without an
        // exception.
        intRecordsAffected = cmd.ExecuteNonQuery();

        //No Rows
        if (intRecordsAffected == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Runs the delete-all procedure with no parameters. If no rows exist, it affects 0 rows and
    /// returns false even though nothing failed.
    /// </summary>
    public bool DeleteRows()
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";
      int intRecordsAffected = 0;

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spDeleteAllReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Execute the Command and Close the Connection
        cnn.Open();
        intRecordsAffected = cmd.ExecuteNonQuery();

        //No Rows
        if (intRecordsAffected == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }
    #endregion Delete


    #region Insert
    /// <summary>
    /// Inserts one row on its own connection and writes the key returned by the procedure into
    /// rintPKRowJustInserted. This method has no zero-row check, so when no exception occurs the
    /// result is the connection-string lookup's bool.
    /// </summary>
    public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";

      clsDALReportFPSSubmissionParameter clsDALReportFPSSubmissionParameter = new clsDALReportFPSSubmissionParameter();

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spInsertReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        // The Insert flag selects the parameter set SetParameter binds; UpdateRow makes the same
        // call with Update. Both must run before the command executes.
        clsDALReportFPSSubmissionParameter.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Insert);

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Execute the Command and Close the Connection
        cnn.Open();
        // ExecuteScalar returns the first column of the first row. The unboxing cast needs that
        // value to be a boxed int: null, or a decimal or bigint value, makes the cast throw. The
        // catch then rethrows, and rintPKRowJustInserted keeps its earlier value.
        rintPKRowJustInserted = (int)cmd.ExecuteScalar();
        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Transactional insert: rcnn must already be open, rtrn must have been begun on that same
    /// connection, and the caller handles commit, rollback and closing. Nothing here opens or
    /// closes rcnn, and neither ref argument is reassigned. The method returns true unless an
    /// exception is thrown.
    /// </summary>
    public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";

      clsDALReportFPSSubmissionParameter clsDALReportFPSSubmissionParameter = new clsDALReportFPSSubmissionParameter();

      try
      {
        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spInsertReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        clsDALReportFPSSubmissionParameter.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Insert);

        cmd.Connection = rcnn; // Setup the Connection
        // SqlClient refuses to run a command on a connection with a pending local transaction
        // unless the command's Transaction is that transaction, so this assignment is required
        // whenever rtrn is active.
        cmd.Transaction = rtrn; // Setup the Transaction

        // Execute the Command
        rintPKRowJustInserted = (int)cmd.ExecuteScalar();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }
    #endregion Insert


    #region Update
    /// <summary>
    /// Updates the row identified within vdrReportFPSSubmission, opening and closing its own
    /// connection. The Update flag tells SetParameter to bind the parameter set for the update
    /// procedure.
    /// </summary>
    public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";
      int intRecordsAffected = 0;

      clsDALReportFPSSubmissionParameter clsDALReportFPSSubmissionParameter = new clsDALReportFPSSubmissionParameter();

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spUpdateReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        clsDALReportFPSSubmissionParameter.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Update);

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Execute the Command and Close the Connection
        cnn.Open();
        // A key that matches no row affects 0 rows and gives false, so the caller can detect an
        // update of a missing row without an exception.
        intRecordsAffected = cmd.ExecuteNonQuery();

        //No Rows
        if (intRecordsAffected == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Transactional update under the same rules as the transactional InsertRow: rcnn must already
    /// be open, rtrn must belong to it, and the caller commits or rolls back. Unlike that insert, a
    /// 0-row result returns false, and the caller decides whether to roll back.
    /// </summary>
    public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      int intRecordsAffected = 0;

      clsDALReportFPSSubmissionParameter clsDALReportFPSSubmissionParameter = new clsDALReportFPSSubmissionParameter();

      try
      {
        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spUpdateReportFPSSubmission";
        cmd.CommandText = strStoredProcedureName;

        clsDALReportFPSSubmissionParameter.SetParameter(ref cmd, vdrReportFPSSubmission, clsEnum.enmSQLOperation.Update);

        cmd.Connection = rcnn; // Setup the Connection
        cmd.Transaction = rtrn; // Setup the Transaction

        // Execute the Command
        intRecordsAffected = cmd.ExecuteNonQuery();

        //No Rows
        if (intRecordsAffected == 0)
        {
          blnSuccess = false;
        }
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }
    #endregion Update


    #region Foreign Key
    public bool SelectByFKCompany(int vintFK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spSelectByFKForReportFPSSubmissionByCompany";
        cmd.CommandText = strStoredProcedureName;

        cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Load the Date and Close the Connection
        cnn.Open();
        rdtReportFPSSubmission.Load(cmd.ExecuteReader());

        //No Rows
        if (rdtReportFPSSubmission.Rows.Count == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    public bool SelectByFKUser(int vintFK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spSelectByFKForReportFPSSubmissionByUser";
        cmd.CommandText = strStoredProcedureName;

        cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Load the Date and Close the Connection
        cnn.Open();
        rdtReportFPSSubmission.Load(cmd.ExecuteReader());

        //No Rows
        if (rdtReportFPSSubmission.Rows.Count == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Deletes every row whose company foreign key equals vintFK. Any count other than 0 returns
    /// true; for example, 3 rows removed gives intRecordsAffected 3 and true.
    /// </summary>
    public bool DeleteByFKCompany(int vintFK)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";
      int intRecordsAffected = 0;

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spDeleteByFKForReportFPSSubmissionByCompany";
        cmd.CommandText = strStoredProcedureName;

        cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Execute the Command and Close the Connection
        cnn.Open();
        intRecordsAffected = cmd.ExecuteNonQuery();

        //No Rows
        if (intRecordsAffected == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }

    /// <summary>
    /// Mirrors DeleteByFKCompany for the user foreign key; a user with no matching rows gives
    /// false.
    /// </summary>
    public bool DeleteByFKUser(int vintFK)
    {
      bool blnSuccess = true;

      string strStoredProcedureName = "";
      string strConnectionString = "";
      int intRecordsAffected = 0;

      try
      {
        DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
        blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection cnn = new SqlConnection(strConnectionString);

        SqlCommand cmd = new SqlCommand();

        // Setup the Stored Procedure and Parameter
        cmd.CommandType = CommandType.StoredProcedure;
        strStoredProcedureName = "spDeleteByFKForReportFPSSubmissionByUser";
        cmd.CommandText = strStoredProcedureName;

        cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        cmd.Connection = cnn; // Setup the Connection

        // Open the Connection, Execute the Command and Close the Connection
        cnn.Open();
        intRecordsAffected = cmd.ExecuteNonQuery();

        //No Rows
        if (intRecordsAffected == 0)
        {
          blnSuccess = false;
        }

        cnn.Close();
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      return blnSuccess;
    }
    #endregion Foreign Key
  }
}
