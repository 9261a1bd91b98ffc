/*
 * Reads and writes employee pension fund data in SQL Server through stored procedures, one
 * procedure per method. Most methods get a connection string from clsConnection, build a
 * StoredProcedure SqlCommand with named parameters, open a fresh connection, run the procedure and
 * close the connection. The InsertRow and UpdateRow overloads that take a connection and a
 * transaction instead run on the caller's open connection inside its transaction. Insert and
 * update parameters come from a typed row through clsDALEmployeePensionFundParameter, while
 * queries load rows into a typed DataTable the caller passes by ref. A false return means an empty
 * table, zero affected rows or a false connection-string result; exceptions are rethrown to the
 * caller.
 */
namespace DORVAVO
{
/// <summary>
/// The class has no fields, so every method works only from its arguments and a new clsConnection.
/// Instances are interchangeable, and calls can be made in any order; the static
/// UpdateEmployeePensionContribution needs no instance at all.
/// </summary>
public class clsDALEmployeePensionFund
{
  /// <summary>
  /// Fills the caller's extended view table with the rows
  /// spxSelectEmployeeAutoEnrolmentPensionByEmployee returns for employee key vintFK. Returns true
  /// only when GetConnectionString reported true and the table holds at least one row after
  /// loading.
  /// </summary>
  public bool SelectEmployeeAEPensionByFKEmployee (int vintFK, ref Datasets.Extended.dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
  {
    // Starts true, but the GetConnectionString result below replaces it, and nothing later sets it
    // back to true.
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      // If this returns false, no exception follows, so the method still runs the query and
      // returns false even when rows load.
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      // The connection uses whatever string came back; an unusable string shows up as an exception
      // from Open, which the catch blocks rethrow.
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      // StoredProcedure makes CommandText a procedure name rather than SQL text, and parameters
      // bind to the procedure's declared parameters by name.
      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spxSelectEmployeeAutoEnrolmentPensionByEmployee";

      OleDbCmd.CommandText = sProcedureName;
      // The parameter name must match the procedure's declaration exactly, because SqlClient binds
      // stored-procedure parameters by name and not by position.
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      // The connection is opened only after the command is fully built, so it is held just for
      // execution and loading.
      Conn.Open ();

      // DataTable.Load reads the first result set from the reader into the table. The new rows are
      // merged with any rows the table already holds, matched by primary key where the table
      // defines one.
      rdtEmployeeAEPension.Load (OleDbCmd.ExecuteReader ());

      // The count covers the whole table, including rows the caller put there before the call. For
      // example, an empty table and 3 returned rows give a Count of 3 and true; an empty table and
      // no rows give false; a table that already held rows gives true even if nothing came back.
      if (rdtEmployeeAEPension.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      // SqlException is listed before Exception so that database errors reach this handler first.
      // Both handlers rethrow, so callers get the exception and never a false return for a
      // failure.
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Runs spxUpdateEmployeePensionAERateByPensionFund for pension fund lngFKPensionFund with the
  /// four from/to values and the uplift state. It returns the affected-row count from
  /// ExecuteNonQuery rather than a bool, and it ignores the result of GetConnectionString.
  /// </summary>
  public static int UpdateEmployeePensionContribution (double dblEEFrom, double dblEETo, double dblERFrom, double dblERTo, int lngFKPensionFund, GalneRen.AutoEnrolment.Enums.AERateUpliftState lngenmAERateUpliftState)
  {
    string sProcedureName = "";
    string sConnString = "";

    // Holds the ExecuteNonQuery result, which ADO.NET defines as the number of rows affected, or
    // -1 when the procedure reports no count. The name aside, 0 means no row changed.
    int intErrors = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      // The boolean result is discarded here, so this method signals failure only through
      // exceptions.
      objclsConnection.GetConnectionString (ref sConnString);
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spxUpdateEmployeePensionAERateByPensionFund";
      OleDbCmd.CommandText = sProcedureName;
      // Parameters bind by name, so the order of these Add calls need not follow the procedure's
      // parameter order.
      OleDbCmd.Parameters.Add("@lngFKPensionFund", System.Data.SqlDbType.Int).Value = lngFKPensionFund;
      OleDbCmd.Parameters.Add("@dblEEFrom", System.Data.SqlDbType.Float).Value = dblEEFrom;
      OleDbCmd.Parameters.Add("@dblEETo", System.Data.SqlDbType.Float).Value = dblEETo;
      OleDbCmd.Parameters.Add("@dblERFrom", System.Data.SqlDbType.Float).Value = dblERFrom;
      OleDbCmd.Parameters.Add("@dblERTo", System.Data.SqlDbType.Float).Value = dblERTo;
      OleDbCmd.Parameters.Add("@lngenmAERateUpliftState", System.Data.SqlDbType.Float).Value = lngenmAERateUpliftState;

      OleDbCmd.Connection = Conn;

      Conn.Open ();
      // For example, if the procedure updates 12 rows for the fund, the method returns 12; if no
      // row matches, it returns 0 and throws nothing.
      intErrors = OleDbCmd.ExecuteNonQuery ();
      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException)
    {
      // A bare throw rethrows with the original stack trace kept. Neither handler adds any work,
      // so every exception reaches the caller unchanged.
      throw;
    }
    catch (System.Exception)
    {
      throw;
    }

    return intErrors;
  }

  /// <summary>
  /// Loads the rows that spxSelectEmployeePensionFundByPensionFundAndUpliftState returns for one
  /// pension fund key and one AERateUpliftState value. True means the connection-string lookup
  /// succeeded and the table is non-empty afterwards.
  /// </summary>
  public bool SelectEmployeeAEPensionByPensionFundAndUpliftState (int lngFKPensionFund, GalneRen.AutoEnrolment.Enums.AERateUpliftState lngenmAERateUpliftState, ref Datasets.Extended.dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable rdtEmployeePensionFundByPensionFundAndUpliftState)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spxSelectEmployeePensionFundByPensionFundAndUpliftState";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFKPensionFund", System.Data.SqlDbType.Int).Value = lngFKPensionFund;
      // The uplift state arrives as the enum type and is sent here as an Int parameter.
      OleDbCmd.Parameters.Add("@lngenmAERateUpliftState", System.Data.SqlDbType.Int).Value = lngenmAERateUpliftState;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      // The reader feeds the typed table directly, so the procedure's result columns must fit that
      // table's schema for the load to succeed.
      rdtEmployeePensionFundByPensionFundAndUpliftState.Load (OleDbCmd.ExecuteReader ());

      // An empty result becomes false without an exception. Callers must check the return value to
      // tell "no matching rows" apart from success.
      if (rdtEmployeePensionFundByPensionFundAndUpliftState.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFundByPensionFundAndUpliftState.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Selects rows for one company, one pension fund and one payment source into the standard
  /// tblEmployeePensionFund table. The payment source is matched by its name string rather than by
  /// a key.
  /// </summary>
  public bool SelectEmployeePensionFundByCompanyAndPensionFundAndPaymentSource (int lngFKPensionFund, int lngFKCompany, string strPaymentSourceName, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spxSelectEmployeePensionFundByCompanyAndPensionFundAndPaymentSource";

      OleDbCmd.CommandText = sProcedureName;
      // The company is added before the pension fund, although the signature lists them the other
      // way round; binding is by name, so the order has no effect.
      OleDbCmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = lngFKCompany;
      OleDbCmd.Parameters.Add("@lngFKPensionFund", System.Data.SqlDbType.Int).Value = lngFKPensionFund;
      // No size is given for NVarChar, so SqlClient takes the size from the string's length. A
      // null string leaves the parameter without a value, which SqlClient treats as not supplied,
      // so the procedure then needs a default or the call raises a SqlException.
      OleDbCmd.Parameters.Add("@strPaymentSource", System.Data.SqlDbType.NVarChar).Value = strPaymentSourceName;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      // False here only means that no rows are in the table; it does not separate an unknown
      // company, fund or payment source name.
      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Fetches the row with primary key vintPK via spSelect1EmployeePensionFund. It returns false
  /// when no row has that key and the table was empty beforehand.
  /// </summary>
  public bool SelectRow (int vintPK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelect1EmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;
      // The key goes in as @lngPK, the same parameter name that DeleteRow uses for its key.
      OleDbCmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      // For example, an existing key normally loads one row and gives true, while a key of 0 or
      // any missing key leaves an empty table and gives false.
      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads every row that spSelectAllEmployeePensionFund returns, with no parameters. The result is
  /// false only when the table is still empty afterwards, such as when there are no rows to return.
  /// </summary>
  public bool SelectRows (ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectAllEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      // The whole result set is loaded into memory in one call, so the table's size grows with the
      // number of stored rows.
      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Deletes the row with primary key vintPK. Success comes from the affected-row count of
  /// ExecuteNonQuery rather than from a result set.
  /// </summary>
  public bool DeleteRow (int vintPK)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDelete1EmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      // ExecuteNonQuery returns the number of rows the procedure affected, or -1 when the
      // procedure reports no count.
      intRetCode = OleDbCmd.ExecuteNonQuery ();

      // Only a count of exactly 0 gives false. Deleting an existing key usually yields 1 and true,
      // an unknown key yields 0 and false, and a count of -1 still leaves true.
      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Runs spDeleteAllEmployeePensionFund with no parameters. It returns false when the procedure
  /// reports zero affected rows, for example when there was nothing to delete and counts are
  /// reported.
  /// </summary>
  public bool DeleteRows ()
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDeleteAllEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      // A delete of many rows returns their total, for example 250, and any nonzero total keeps
      // the result true.
      intRetCode = OleDbCmd.ExecuteNonQuery ();

      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Inserts one row on its own connection, with parameters filled from vdrEmployeePensionFund, and
  /// returns the new key through rintPKRowJustInserted. There is no row-count check, so the bool
  /// only reflects GetConnectionString when no exception is thrown.
  /// </summary>
  public bool InsertRow (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    // The helper turns the typed row's column values into command parameters. It is created before
    // the try block, so it exists before any connection work starts.
    clsDALEmployeePensionFundParameter clsABD = new clsDALEmployeePensionFundParameter ();

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spInsertEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;

      // The command goes in by ref with the row and the Insert flag, and the helper fills the
      // parameter collection before execution. Parameters must be set before ExecuteScalar runs.
      clsABD.SetParameter (ref OleDbCmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Insert);
      OleDbCmd.Connection = Conn;

      Conn.Open ();

      // ExecuteScalar returns the first column of the first row, and the cast needs that value to
      // be a boxed int. For example, a returned 57 sets the out key to 57. A null, DBNull or other
      // numeric type throws here instead, is rethrown, and leaves rintPKRowJustInserted unchanged.
      rintPKRowJustInserted = (int)OleDbCmd.ExecuteScalar ();

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Runs the same insert on the caller's connection and transaction. The caller must open rcnn and
  /// begin rtrn on it first, and keeps ownership of both: this method never opens, closes, commits
  /// or rolls back. The ref parameters are only read.
  /// </summary>
  public bool InsertRow (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
  {
    bool blnSuccess = true;

    string sProcedureName = "";

    clsDALEmployeePensionFundParameter clsABD = new clsDALEmployeePensionFundParameter ();

    try
    {
      // No clsConnection is used here, because the connection comes from the caller.
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spInsertEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;

      clsABD.SetParameter (ref OleDbCmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Insert);
      OleDbCmd.Connection = rcnn;
      // SqlClient requires the command's Transaction to be set when its connection has a pending
      // local transaction; without it, execution throws InvalidOperationException.
      OleDbCmd.Transaction = rtrn;

      // The new key exists within the caller's transaction. If the caller later rolls back, the
      // insert is undone and the returned key refers to no row.
      rintPKRowJustInserted = (int)OleDbCmd.ExecuteScalar ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Updates the row that vdrEmployeePensionFund identifies, on a fresh connection, using the
  /// Update parameter set from the helper. It returns false when the procedure reports zero
  /// affected rows or when GetConnectionString returned false.
  /// </summary>
  public bool UpdateRow (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;
    clsDALEmployeePensionFundParameter clsABD = new clsDALEmployeePensionFundParameter ();

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spUpdateEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;

      // The Update flag is passed instead of Insert, so the helper builds the parameters for
      // spUpdateEmployeePensionFund from the same typed row.
      clsABD.SetParameter (ref OleDbCmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Update);
      OleDbCmd.Connection = Conn;

      Conn.Open ();

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      // For example, a matching key gives a count of 1 and true, while a row deleted in the
      // meantime gives 0 and false. No exception is raised in that case, so callers must test the
      // result.
      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Transactional form of UpdateRow. It runs on the caller's open rcnn within rtrn and leaves
  /// commit, rollback and closing to the caller.
  /// </summary>
  public bool UpdateRow (DORVAVO.Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    int intRetCode = 0;
    clsDALEmployeePensionFundParameter clsABD = new clsDALEmployeePensionFundParameter ();

    try
    {
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spUpdateEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;

      clsABD.SetParameter (ref OleDbCmd, vdrEmployeePensionFund, clsEnum.enmSQLOperation.Update);
      OleDbCmd.Connection = rcnn;
      // This must be the transaction that was begun on rcnn; a transaction from another connection
      // makes execution throw.
      OleDbCmd.Transaction = rtrn;

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      // Zero affected rows returns false but does not roll back rtrn. The caller decides whether
      // that outcome ends the transaction.
      if (intRetCode == 0)
      {
        blnSuccess = false;
      }
    }
    catch (System.Data.SqlClient.SqlException)
    {
      blnSuccess = false;
      // A bare throw keeps the original stack trace, and the caller still holds rtrn to roll back
      // after a failure.
      throw;
    }
    catch (System.Exception)
    {
      blnSuccess = false;
      throw;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads all rows whose employee foreign key equals vintFK, via
  /// spSelectByFKForEmployeePensionFundByEmployee. Unlike SelectEmployeeAEPensionByFKEmployee, it
  /// fills the standard tblEmployeePensionFund table rather than the extended view table.
  /// </summary>
  public bool SelectByFKEmployee (int vintFK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByFKForEmployeePensionFundByEmployee";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      // One employee can have several rows, so a true result means one or more rows, not exactly
      // one.
      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows whose pension fund foreign key equals vintFK. It returns false when the table
  /// ends up empty, for example for a fund with no linked employees.
  /// </summary>
  public bool SelectByFKPensionFund (int vintFK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByFKForEmployeePensionFundByPensionFund";

      OleDbCmd.CommandText = sProcedureName;
      // Every foreign-key query in this class sends its key under the same name, @lngFK; only the
      // procedure name separates them.
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows whose LUPensionSchemeType foreign key equals vintFK, via
  /// spSelectByFKForEmployeePensionFundByLUPensionSchemeType.
  /// </summary>
  public bool SelectByFKLUPensionSchemeType (int vintFK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByFKForEmployeePensionFundByLUPensionSchemeType";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      // The empty check is the same as in the other queries, so a key with no rows returns false
      // without raising an exception.
      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows whose AEGroup foreign key equals vintFK, via
  /// spSelectByFKForEmployeePensionFundByAEGroup.
  /// </summary>
  public bool SelectByFKAEGroup (int vintFK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByFKForEmployeePensionFundByAEGroup";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      // If rows come back for a key already in the table, matching rows are merged by primary key
      // rather than added again.
      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows whose payment source foreign key equals vintFK.
  /// SelectEmployeePensionFundByCompanyAndPensionFundAndPaymentSource instead matches a payment
  /// source by name.
  /// </summary>
  public bool SelectByFKPaymentSource (int vintFK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByFKForEmployeePensionFundByPaymentSource";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  public bool SelectByEnumPostponementState (int venm, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByEnumForEmployeePensionFundByPostponementState";

      OleDbCmd.CommandText = sProcedureName;
      // Every enum-filtered query in this class uses @lngenm as its parameter name.
      OleDbCmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows whose portal row status equals venm, via
  /// spSelectByEnumForEmployeePensionFundByPortalRowStatus. The same empty-table rule decides the
  /// result.
  /// </summary>
  public bool SelectByEnumPortalRowStatus (int venm, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByEnumForEmployeePensionFundByPortalRowStatus";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows whose uplift state equals venm, for all funds.
  /// SelectEmployeeAEPensionByPensionFundAndUpliftState takes the AERateUpliftState enum instead
  /// and also filters by one fund.
  /// </summary>
  public bool SelectByEnumAERateUpliftState (int venm, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByEnumForEmployeePensionFundByAERateUpliftState";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Loads the rows that spSelectByWPKForEmployeePensionFundByEmployeePensionFund returns for
  /// vlngWPK. Nothing here limits how many rows may load.
  /// </summary>
  public bool SelectByWPKEmployeePensionFund (int vlngWPK, ref Datasets.Standard.dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spSelectByWPKForEmployeePensionFundByEmployeePensionFund";

      OleDbCmd.CommandText = sProcedureName;
      // This is the only query that sends its key as @lngWPK rather than @lngFK or @lngPK.
      OleDbCmd.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = vlngWPK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      rdtEmployeePensionFund.Load (OleDbCmd.ExecuteReader ());

      if (rdtEmployeePensionFund.Rows.Count == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      System.Data.DataRow[] rowErrors = rdtEmployeePensionFund.GetErrors();

      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Deletes every row for one employee key. The count can exceed 1, and any nonzero count, for
  /// example 3 rows removed, returns true.
  /// </summary>
  public bool DeleteByFKEmployee (int vintFK)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDeleteByFKForEmployeePensionFundByEmployee";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      // False here means nothing matched the key, such as an employee with no pension fund rows.
      // That is reported without raising an exception.
      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Deletes every row whose pension fund foreign key equals vintFK, and returns false only when
  /// the procedure reports zero affected rows.
  /// </summary>
  public bool DeleteByFKPensionFund (int vintFK)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDeleteByFKForEmployeePensionFundByPensionFund";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Deletes every row whose LUPensionSchemeType foreign key equals vintFK. The delete has the same
  /// count rule: exactly 0 gives false, and anything else gives true.
  /// </summary>
  public bool DeleteByFKLUPensionSchemeType (int vintFK)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDeleteByFKForEmployeePensionFundByLUPensionSchemeType";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Deletes every row whose AEGroup foreign key equals vintFK, on a fresh connection that is
  /// opened and closed within the call.
  /// </summary>
  public bool DeleteByFKAEGroup (int vintFK)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDeleteByFKForEmployeePensionFundByAEGroup";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      if (intRetCode == 0)
      {
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

  /// <summary>
  /// Deletes every row whose payment source foreign key equals vintFK. Unlike the transactional
  /// InsertRow and UpdateRow, this delete cannot join a caller's transaction, because it always
  /// opens its own connection.
  /// </summary>
  public bool DeleteByFKPaymentSource (int vintFK)
  {
    bool blnSuccess = true;

    string sProcedureName = "";
    string sConnString = "";
    int intRetCode = 0;

    try
    {
      clsConnection objclsConnection = new clsConnection ();
      blnSuccess = objclsConnection.GetConnectionString (ref sConnString);
           
      System.Data.SqlClient.SqlConnection Conn = new System.Data.SqlClient.SqlConnection(sConnString);
      System.Data.SqlClient.SqlCommand OleDbCmd = new System.Data.SqlClient.SqlCommand ();

      OleDbCmd.CommandType = System.Data.CommandType.StoredProcedure;
      sProcedureName = "spDeleteByFKForEmployeePensionFundByPaymentSource";

      OleDbCmd.CommandText = sProcedureName;
      OleDbCmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

      OleDbCmd.Connection = Conn;
      Conn.Open ();

      intRetCode = OleDbCmd.ExecuteNonQuery ();

      if (intRetCode == 0)
      {
        // For example, removing 2 rows for a payment source returns true; a key with no rows
        // returns false.
        blnSuccess = false;
      }

      Conn.Close ();
    }
    catch (System.Data.SqlClient.SqlException exc)
    {
      blnSuccess = false;
      throw exc;
    }
    catch (System.Exception exc)
    {
      blnSuccess = false;
      throw exc;
    }

    return blnSuccess;
  }

}
}
