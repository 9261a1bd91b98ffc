/*
 * Fetches pay rows for one integer key by running a named SQL Server stored procedure and loading
 * its result into a typed pay table supplied by the caller. Each method follows the same path: get
 * a connection string from clsConnection, build a stored-procedure command with one Int parameter
 * @lngFK, open the connection, load the reader into the table, then close the connection in a
 * finally block. The methods differ only in the procedure they call, grouped by filter key:
 * location, tax year lookup or pay frequency lookup. Nothing is shared between calls, since each
 * call builds its own connection and command.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace QUAVOLIX
{
  public partial class clsDALPay
  {
    /// <summary>
    /// Loads the rows that the open-and-paid location procedure returns for vintFK into rdtPay. The
    /// table is filled in place through the reference and is never replaced, so the caller keeps
    /// the same object it passed in.
    /// </summary>
    public bool SelectPayForPayStatusOpenandPaidByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      // Starts at true, so only the connection-string result or an empty table can turn it false;
      // failures leave through the catch blocks as exceptions, not through this value.
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // The connection-string result seeds the return value and is only ever lowered to false
        // afterwards. For example, a false result here followed by 4 loaded rows still returns
        // false.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        // With StoredProcedure, CommandText is sent as a procedure name and @lngFK is bound by
        // name instead of being spliced into SQL text.
        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenandPaidByLocation
        strStoredProcedureName = "spSelectPayForPayStatusOpenandPaidByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The name must match the procedure's declared parameter. Typing it as Int passes vintFK
        // unchanged, so zero or negative keys are sent as they are and simply match whatever rows
        // the procedure finds for them.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        // Opened before the inner try, so the finally only runs once there is an open connection
        // to close; a failure to open goes straight to the outer catch blocks.
        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // DataTable.Load merges the result into rows already in rdtPay. If the typed table has a
          // primary key, incoming rows that match an existing key merge into that row; other rows
          // are appended.
          rdtPay.Load(rdrLocal);

          // Counts every row in the table, not just the rows this call loaded. Example: a table
          // passed in with 3 rows plus an empty result gives 3, so the method returns true; an
          // empty table plus an empty result gives 0 and false.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Runs whether or not the read or the load throws, so the connection is closed before an
          // exception reaches the outer catch blocks.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // Rethrows, so a database error reaches the caller as an exception rather than as a false
        // return.
        throw exSQL;
      }
      catch (Exception ex)
      {
        // Also catches failures that are not SQL errors, such as a constraint violation raised
        // while Load writes rows into the typed table, and passes them on to the caller.
        blnRet = false;
        throw ex;
      }

      // Reached only when nothing threw: true needs both a successful connection-string result and
      // a non-empty table.
      return blnRet;
    }


    /// <summary>
    /// Same flow as the open-and-paid location lookup, but it runs the closed-status procedure for
    /// location key vintFK and merges its rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusClosedByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // A false result here is kept as the return value even if the procedure then returns rows.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusClosedByLocation
        strStoredProcedureName = "spSelectPayForPayStatusClosedByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Rows whose key already exists in rdtPay merge into that row instead of being
          // duplicated, so calling this after another lookup on the same table combines both
          // results.
          rdtPay.Load(rdrLocal);

          // Because the count includes earlier rows, pass a fresh or cleared table when true must
          // mean that this procedure itself returned rows.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closing here keeps each call from holding its connection open after the method exits,
          // even on error.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // The exception is rethrown, so a caller has to handle it; the assignment above it never
        // reaches the caller.
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the superseded-status procedure for location key vintFK and merges the rows it returns
    /// into rdtPay; it returns true when the table is non-empty afterwards.
    /// </summary>
    public bool SelectPayForPayStatusSupersededByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // Both this result and the later row check can set false; neither can set the value back
        // to true.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSupersededByLocation
        strStoredProcedureName = "spSelectPayForPayStatusSupersededByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        // A key that matches no rows is not an error: the table is left unchanged and, if it
        // started empty, the method returns false.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Load takes its column layout from the typed table, so result columns that the table
          // does not define are added to it rather than dropped.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Runs before either catch block sees the exception, so callers get the error only after
          // the connection is closed.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads the saved-and-employee-changed location rows for vintFK into rdtPay. Callers read the
    /// boolean as "connection-string call succeeded and the table has rows".
    /// </summary>
    public bool SelectPayForPayStatusSavedAndEmpChangedByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // Obtained fresh on every call; no connection or string is cached between methods.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndEmpChangedByLocation
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndEmpChangedByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The parameter is @lngFK even though this lookup is by location; the procedure decides
        // how the key is matched.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Loads the whole result set in one pass, so the rows are in rdtPay before the
          // connection is closed below.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes in both the normal and the failing path.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the saved-and-employee-pay-frequency-changed location procedure for vintFK, merging its
    /// rows into rdtPay with the same true/false rule as the other lookups.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // If this reports false, the method returns false regardless of the rows loaded below.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLocation
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Because Load merges rather than replaces, reusing one table across these lookups
          // accumulates rows from each of them.
          rdtPay.Load(rdrLocal);

          // An empty result only turns the return false when the table held no rows beforehand.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // Database errors are rethrown unchanged to the caller.
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads the saved-and-pay-parameter-changed location rows for vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        // Must be set before ExecuteReader; otherwise the procedure name would be treated as SQL
        // text.
        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndPayParamChangedByLocation
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndPayParamChangedByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Existing edits in rdtPay are not discarded by the load; matching rows are merged
          // rather than cleared first.
          rdtPay.Load(rdrLocal);

          // Example: empty table, procedure returns 2 rows, so the count is 2 and the return keeps
          // the connection-string result.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // The finally is the only place this connection is closed.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the opened-and-back-processed location procedure for vintFK and merges the rows into
    /// rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusOpenedandBackProcessedByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // The result is carried forward as the default return value.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenedandBackProcessedByLocation
        strStoredProcedureName = "spSelectPayForPayStatusOpenedandBackProcessedByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        // vintFK is the only input this procedure receives.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // The reader is consumed here while the connection is still open; reading after the
          // finally would fail.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes the connection opened above, including when Load throws.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads rows from the next-pay-period, not-advance-period location procedure for vintFK into
    /// rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLocation
        strStoredProcedureName = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLocation";

        objLocalCommand.CommandText = strStoredProcedureName;

        // Sent as Int; any int value is accepted, and whether it matches anything is up to the
        // procedure.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Merges into any rows already present instead of starting from an empty table.
          rdtPay.Load(rdrLocal);

          // False here means that nothing at all is in the table, not merely that this call added
          // nothing.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // Rethrown, so no partial false result is returned on a database error.
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Starts the tax-year group: same flow, but it runs the no-status tax year procedure for the
    /// key vintFK and merges its rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusNoneByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // Seeds the return value; only a later empty-table check can lower it further.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusNoneByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusNoneByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The same @lngFK name is used for the tax year key as for the location key.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Loads the procedure's result into the typed table in a single call.
          rdtPay.Load(rdrLocal);

          // Example: a table that already holds 5 rows gives true even if this procedure returns
          // none.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Runs on both the success and the error path.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the opened-status tax year procedure for vintFK and merges its rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusOpenedByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // A false result here makes the method return false even when rows are loaded.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenedByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusOpenedByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Rows that match an existing key merge into that row; others are added to the end.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closed before the method returns or rethrows.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads open-and-paid rows for tax year key vintFK; it mirrors the location version, so only
    /// the procedure name differs.
    /// </summary>
    public bool SelectPayForPayStatusOpenandPaidByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenandPaidByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusOpenandPaidByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        // Bound as Int by name, so parameter order in the procedure does not matter.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          rdtPay.Load(rdrLocal);

          // The count covers all rows in the table, including any loaded before this call.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // Rethrows the database error to the caller.
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the closed-status tax year procedure for vintFK and merges its rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusClosedByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // Connection settings come from clsConnection on every call.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusClosedByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusClosedByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Rows already in the table are merged with the result rather than removed.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes the connection however the load ends.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads superseded-status rows for tax year key vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSupersededByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // The result feeds the returned boolean directly.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSupersededByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusSupersededByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Leaves the table with the union of its earlier rows and this result.
          rdtPay.Load(rdrLocal);

          // Empty table after the load means false.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        // The assignment is followed by a rethrow, so the caller sees the exception, not this
        // value.
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the saved-and-employee-changed tax year procedure for vintFK and merges the rows into
    /// rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndEmpChangedByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndEmpChangedByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The key is passed straight through with no range check, so zero is sent as zero.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // The typed table receives the rows and keeps its schema.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // The connection is closed even if reading fails midway.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads saved-and-employee-pay-frequency-changed rows for tax year key vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // A false result carries through to the return value.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Earlier rows stay; matching rows are merged.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes after the load or on error.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the saved-and-pay-parameter-changed tax year procedure for vintFK and merges its rows
    /// into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndPayParamChangedByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndPayParamChangedByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The only parameter; it must match the name the procedure declares.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          rdtPay.Load(rdrLocal);

          // Counts the merged table, so earlier content can keep the result true.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes in all cases once the connection has been opened.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads opened-and-back-processed rows for tax year key vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenedandBackProcessedByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusOpenedandBackProcessedByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        // vintFK is sent as an Int parameter.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Reads all result rows into the table before the connection closes.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Runs whether the load succeeded or threw.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the next-pay-period, not-advance-period tax year procedure for vintFK and merges its
    /// rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLUTaxYear
        strStoredProcedureName = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByLUTaxYear";

        objLocalCommand.CommandText = strStoredProcedureName;

        // Bound as Int under the shared @lngFK name.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          rdtPay.Load(rdrLocal);

          // Zero rows in the whole table produce false.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // The database error propagates to the caller.
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Starts the pay-frequency group: it runs the no-status pay frequency procedure for vintFK and
    /// merges its rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusNoneByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        // Seeds the return; the method returns false if this reports false, whatever rows arrive.
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusNoneByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusNoneByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The pay frequency key goes through the same @lngFK parameter.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Merges into the existing table content.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes the connection on every path after opening.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads opened-status rows for pay frequency key vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusOpenedByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenedByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusOpenedByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Adds or merges the result rows into the caller's table.
          rdtPay.Load(rdrLocal);

          // Example: empty table and an empty result give false; one returned row gives true if
          // the connection-string result was true.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Runs even if Load throws.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the open-and-paid pay frequency procedure for vintFK and merges its rows into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusOpenandPaidByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusOpenandPaidByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusOpenandPaidByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The value is sent unchanged as an Int.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          rdtPay.Load(rdrLocal);

          // Checks the whole table, not only this call's rows.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        // The database error goes back to the caller unchanged.
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads closed-status rows for pay frequency key vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusClosedByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusClosedByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusClosedByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Rows are merged with any rows already present.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes the connection before any rethrow.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the superseded-status pay frequency procedure for vintFK and merges its rows into
    /// rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSupersededByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSupersededByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusSupersededByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Loads all returned rows into the typed table.
          rdtPay.Load(rdrLocal);

          // False only if the table is empty afterwards.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Runs on success and on failure.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Loads saved-and-employee-changed rows for pay frequency key vintFK into rdtPay.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndEmpChangedByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndEmpChangedByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        // The key goes in as the single Int parameter.
        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Merges the procedure's rows into the table.
          rdtPay.Load(rdrLocal);

          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes the connection in all cases.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        throw ex;
      }

      return blnRet;
    }


    /// <summary>
    /// Runs the saved-and-employee-pay-frequency-changed pay frequency procedure for vintFK and
    /// merges its rows into rdtPay, returning true only for a non-empty table and a successful
    /// connection-string result.
    /// </summary>
    public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
    {
      bool blnRet = true;
      string strStoredProcedureName = "";
      string strConnectionString = "";

      try
      {
        clsConnection clsConnection = new clsConnection();
        blnRet = clsConnection.GetConnectionString(ref strConnectionString);

        SqlConnection LocalConnection = new SqlConnection(strConnectionString);
        SqlCommand objLocalCommand = new SqlCommand();

        objLocalCommand.CommandType = CommandType.StoredProcedure;

        ///spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLUPayFrequency
        strStoredProcedureName = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByLUPayFrequency";

        objLocalCommand.CommandText = strStoredProcedureName;

        objLocalCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objLocalCommand.Connection = LocalConnection;

        LocalConnection.Open();
        try
        {
          IDataReader rdrLocal = default(IDataReader);
          rdrLocal = objLocalCommand.ExecuteReader();
          // Earlier table content is kept and merged with the result.
          rdtPay.Load(rdrLocal);

          // An empty table after the load makes the result false.
          if (rdtPay.Rows.Count == 0)
          {
            blnRet = false;
          }
        }
        finally
        {
          // Closes the connection before the method returns or rethrows.
          LocalConnection.Close();
        }
      }
      catch (SqlException exSQL)
      {
        blnRet = false;
        throw exSQL;
      }
      catch (Exception ex)
      {
        blnRet = false;
        // Errors that are not SQL errors are also passed on to the caller.
        throw ex;
      }

      return blnRet;
    }
  }
}
