/*
 * Moves tblGeneralLedger rows between typed DataTables and the database, sending every read, write
 * and delete through a named stored procedure. Methods that manage their own connection get its
 * string from clsConnection and build a new SqlConnection and SqlCommand on each call. They open
 * the connection only for the execute and close it afterwards; the class has no fields, so nothing
 * is kept between calls. Row values for inserts and updates are bound by
 * clsDALGeneralLedgerParameter.SetParameter. The overloads that take rcnn and rtrn run on a
 * connection and transaction the caller owns. Each method returns false for an empty result,
 * passes data out through ref arguments and rethrows any exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
  public class clsDALGeneralLedger
  {
    /// <summary>
    /// The class has no fields to initialise, so one instance can serve any number of calls.
    /// </summary>
    public clsDALGeneralLedger()
    {
    }
    
    /// <summary>
    /// Looks up key vintPK through spSelect1GeneralLedger and loads the result into the caller's
    /// table. True requires both a true GetConnectionString result and at least one row in the
    /// table afterwards.
    /// </summary>
    public bool SelectRow(int vintPK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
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
        strSQLStoredProcedure = "spSelect1GeneralLedger";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        // Load adds to rdtGeneralLedger without clearing it, and the row count checked next
        // includes rows that were already there. Pass an empty table if the result should reflect
        // this key alone.
        rdtGeneralLedger.Load(objSQLCommand.ExecuteReader());
        if (rdtGeneralLedger.Rows.Count == 0)
        {
          blnSuccess = false;
        }
        // Load has already read the whole result by this point, so closing here loses none of it.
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
    /// Loads whatever spSelectAllGeneralLedger returns, with no parameters. The result is false
    /// when that is nothing and the table started empty.
    /// </summary>
    public bool SelectRows(ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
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
        strSQLStoredProcedure = "spSelectAllGeneralLedger";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        rdtGeneralLedger.Load(objSQLCommand.ExecuteReader());
        if (rdtGeneralLedger.Rows.Count == 0)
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
    /// Deletes key vintPK. An existing key gives a nonzero affected count and true, and a key
    /// already gone gives 0 and false. A -1 from a procedure that suppresses counts also passes as
    /// true.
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
        strSQLStoredProcedure = "spDelete1GeneralLedger";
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
    /// Binds no parameters; the result follows the affected count from spDeleteAllGeneralLedger.
    /// Zero gives false, and any other count, including -1, gives true.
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
        strSQLStoredProcedure = "spDeleteAllGeneralLedger";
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
    /// Inserts one ledger row and passes its new key back through rintPKRowJustInserted. No count
    /// is checked, so the bool mirrors GetConnectionString.
    /// </summary>
    public bool InsertRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref int rintPKRowJustInserted)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;
      clsDALGeneralLedgerParameter objclsDALGeneralLedgerParameter = new clsDALGeneralLedgerParameter();

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();
        
        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spInsertGeneralLedger";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        // vdrGeneralLedger reaches the command only through this call, so it must come before
        // ExecuteScalar. Insert is passed as the operation.
        objclsDALGeneralLedgerParameter.SetParameter(ref objSQLCommand, vdrGeneralLedger, clsEnum.enmSQLOperation.Insert);

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        // The first column of the first row returned is unboxed to int, so spInsertGeneralLedger
        // must return the new key as an int. Otherwise the cast throws, possibly after the row is
        // already written.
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
    /// Transactional insert on rcnn under rtrn. Nothing here opens, closes, commits or rolls back.
    /// If the procedure or the cast throws, the caller decides whether to roll back rtrn.
    /// </summary>
    public bool InsertRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      clsDALGeneralLedgerParameter objclsDALGeneralLedgerParameter = new clsDALGeneralLedgerParameter();

      try
      {
        SqlCommand objSQLCommand = new SqlCommand();
  
        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spInsertGeneralLedger";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objclsDALGeneralLedgerParameter.SetParameter(ref objSQLCommand, vdrGeneralLedger, clsEnum.enmSQLOperation.Insert);

        objSQLCommand.Connection = rcnn;
        // Setting Transaction ties the command to rtrn. SqlClient rejects execution on a
        // connection with an open local transaction when the command's Transaction is unset.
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
    /// Updates through spUpdateGeneralLedger, with the row's values bound for Update. A zero
    /// affected count returns false.
    /// </summary>
    public bool UpdateRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      string strSQLConnection = string.Empty;
      int intNumRowsAffected = 0;
      clsDALGeneralLedgerParameter objclsDALGeneralLedgerParameter = new clsDALGeneralLedgerParameter();

      try
      {
        clsConnection objConnection = new clsConnection();
        blnSuccess = objConnection.GetConnectionString(ref strSQLConnection);
        SqlConnection objSQLConnection = new SqlConnection(strSQLConnection);
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spUpdateGeneralLedger";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objclsDALGeneralLedgerParameter.SetParameter(ref objSQLCommand, vdrGeneralLedger, clsEnum.enmSQLOperation.Update);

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
    /// The same update enlisted in the caller's rtrn. With no connection-string lookup here, the
    /// result is true unless ExecuteNonQuery reports zero rows.
    /// </summary>
    public bool UpdateRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
      bool blnSuccess = true;
      string strSQLStoredProcedure = string.Empty;
      int intNumRowsAffected = 0;
      clsDALGeneralLedgerParameter objclsDALGeneralLedgerParameter = new clsDALGeneralLedgerParameter();

      try
      {
        SqlCommand objSQLCommand = new SqlCommand();

        objSQLCommand.CommandType = CommandType.StoredProcedure;
        strSQLStoredProcedure = "spUpdateGeneralLedger";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objclsDALGeneralLedgerParameter.SetParameter(ref objSQLCommand, vdrGeneralLedger, clsEnum.enmSQLOperation.Update);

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

    public bool SelectByFKCompany(int vintFK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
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
        strSQLStoredProcedure = "spSelectByFKForGeneralLedgerByCompany";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        rdtGeneralLedger.Load(objSQLCommand.ExecuteReader());
        if (rdtGeneralLedger.Rows.Count == 0)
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
    /// Deletes by company key in one procedure call. The count covers every row that call reports,
    /// so any nonzero count gives true.
    /// </summary>
    public bool DeleteByFKCompany(int vintFK)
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
        strSQLStoredProcedure = "spDeleteByFKForGeneralLedgerByCompany";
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

    public bool SelectNoneByFKCompany(int vintFK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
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
        strSQLStoredProcedure = "spxSelectGeneralLedgerNoneByFKCompany";
        objSQLCommand.CommandText = strSQLStoredProcedure;

        objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

        objSQLCommand.Connection = objSQLConnection;
        objSQLConnection.Open();
        rdtGeneralLedger.Load(objSQLCommand.ExecuteReader());
        if (rdtGeneralLedger.Rows.Count == 0)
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
