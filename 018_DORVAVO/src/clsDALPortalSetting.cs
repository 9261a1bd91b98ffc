using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// This is the DAL class for the PortalSetting class.
	/// </summary>
    public class clsDALPortalSetting
	{
		/// <summary>
		/// Selects the row from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vintPK">The primary key of PortalSetting.</param>
		/// <param name="rdtPortalSetting">The Regional Dataset PortalSetting (tblPortalSetting) data table.</param>
		public bool SelectRow(int vintPK,
			ref dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
		{
			// Success starts true and is cleared only when the procedure returns no rows; any
			// database failure is rethrown, so false never stands for an error.
			bool lblnSuccess = true;
			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        // The result of GetConnectionString is overwritten by the later row check, so a failed
        // lookup shows up only as an exception from the connection or from Open.
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spSelect1PortalSetting";
				lcmdSelectCommand.CommandText = lstrSQL;
            //Add these parameters to the SqlCommand object.
            lcmdSelectCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure.
				rdtPortalSetting.Load(lcmdSelectCommand.ExecuteReader());

				// An empty result is reported as false, not thrown, so callers must check the
				// return value to tell "no such key" from "found".
				if (rdtPortalSetting.Rows.Count == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				// Rethrowing with "throw e" resets the stack trace to this method; the flag set
				// just above is never returned because the exception leaves the method.
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			// Reached only when no exception was thrown; true means at least one row was loaded
			// into the table.
			return lblnSuccess;
		}

		/// <summary>
		/// Selects the rows from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="rdtPortalSetting">The Regional Dataset PortalSetting (tblPortalSetting) data table.</param>
		public bool SelectRows(
			ref dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
		{
			// Same contract as SelectRow: false only when the table comes back empty, while errors
			// propagate as exceptions.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spSelectAllPortalSetting";
				lcmdSelectCommand.CommandText = lstrSQL;
				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure.
				rdtPortalSetting.Load(lcmdSelectCommand.ExecuteReader());

				// With no key filter, an empty settings table also gives false, so false here
				// means an empty table rather than a failure.
				if (rdtPortalSetting.Rows.Count == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// The delete method that deletes the row from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vintPK">The primary key of PortalSetting.</param>
		public bool DeleteRow(
			int vintPK)
		{
			// Success becomes false when the procedure reports zero affected rows, which covers an
			// unknown key.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";
			int intAffectedRows;

			try
			{
				intAffectedRows = 0;

				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdInsertCommand;
				lcmdInsertCommand = new SqlCommand();
				lcmdInsertCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spDelete1PortalSetting";
				lcmdInsertCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdInsertCommand.Parameters.Add("@lngPK",	SqlDbType.Int).Value = vintPK;

				lcmdInsertCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure and find out rows affected.
				intAffectedRows = lcmdInsertCommand.ExecuteNonQuery();

				// The count comes from the procedure; if it runs SET NOCOUNT ON, ExecuteNonQuery
				// returns -1 and this check never fails.
				if (intAffectedRows == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// The delete method that deletes all the rows from the tblPortalSetting table using the Regional database value.
		/// </summary>
		public bool DeleteRows()
		{
			// Deletes every setting row; false here means the table was already empty.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";
			int intAffectedRows;

			try
			{
				intAffectedRows = 0;

				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdInsertCommand;
				lcmdInsertCommand = new SqlCommand();
				lcmdInsertCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spDeleteAllPortalSetting";
				lcmdInsertCommand.CommandText = lstrSQL;

				lcmdInsertCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure and find out rows affected.
				intAffectedRows = lcmdInsertCommand.ExecuteNonQuery();

				// Zero affected rows means there was nothing to delete, which is not treated as an
				// error.
				if (intAffectedRows == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// The insert method that inserts the row into the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vdrPortalSetting">The Regional Dataset PortalSetting row.</param>
		/// <param name="rintPKRowJustInserted">The PK row just inserted, that is returned by reference.</param>
		public bool InsertRow(
			dstPortalSetting.tblPortalSettingRow vdrPortalSetting,
			ref int rintPKRowJustInserted)
		{
			// Opens and closes its own connection, so the insert commits on its own outside any
			// caller transaction.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";

			// The parameter helper adds the column parameters; with Insert it is given no key,
			// because the procedure produces the new one.
			clsDALPortalSettingParameter lclsDALPortalSettingParameter = new clsDALPortalSettingParameter();

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdInsertCommand;
				lcmdInsertCommand = new SqlCommand();
				lcmdInsertCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spInsertPortalSetting";
				// The procedure must return the new key as the first column of its first row; the
				// cast to int throws if that value is null or of another type.
				lcmdInsertCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lclsDALPortalSettingParameter.SetParameter(ref lcmdInsertCommand, vdrPortalSetting, clsEnum.enmSQLOperation.Insert);

				lcmdInsertCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Insert the details into DB.
				rintPKRowJustInserted = (int)lcmdInsertCommand.ExecuteScalar();
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}
    /// <summary>
    /// The insert method that inserts the row into the tblPortalSetting table using the Regional database value.
    /// </summary>
    /// <param name="vdrPortalSetting">The Regional Dataset PortalSetting row.</param>
    /// <param name="rintPKRowJustInserted">The PK row just inserted, that is returned by reference.</param>
    public bool InsertRow(
      dstPortalSetting.tblPortalSettingRow vdrPortalSetting,
      ref int rintPKRowJustInserted,
      ref SqlConnection rcnn,
      ref SqlTransaction rtrn)
    {
      // Overload for use inside a caller's transaction: it never opens, closes, commits or rolls
      // back, so the caller owns rcnn and rtrn.
      bool lblnSuccess = true;

      string lstrSQL;

      clsDALPortalSettingParameter lclsDALPortalSettingParameter = new clsDALPortalSettingParameter();

      try
      {
        //Create a command object with the SelectCommand.
        SqlCommand lcmdInsertCommand;
        lcmdInsertCommand = new SqlCommand();
        lcmdInsertCommand.CommandType = CommandType.StoredProcedure;

        //SQL procedure.
        lstrSQL = "spInsertPortalSetting";
        lcmdInsertCommand.CommandText = lstrSQL;
        //Add these parameters to the SqlCommand object.
        lclsDALPortalSettingParameter.SetParameter(ref lcmdInsertCommand, vdrPortalSetting, clsEnum.enmSQLOperation.Insert);

        // rcnn must already be open, and rtrn must belong to it, or the command fails when it
        // runs.
        lcmdInsertCommand.Connection = rcnn;
        lcmdInsertCommand.Transaction = rtrn;

        //Insert the details into DB.
        rintPKRowJustInserted = (int)lcmdInsertCommand.ExecuteScalar();
      }
      catch (SqlException e)
      {
        lblnSuccess = false;
        throw e;
      }
      catch(Exception e)
      {
        lblnSuccess = false;
        throw e;
      }

      return lblnSuccess;
    }

		/// <summary>
		/// The update method that updates the row into the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vdrPortalSetting">The Regional Dataset PortalSetting row.</param>
		public bool UpdateRow(
			dstPortalSetting.tblPortalSettingRow vdrPortalSetting)
		{
			// Standalone update on its own connection; false means no row matched the key sent by
			// the parameter helper.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";
			int intAffectedRows;

			// With Update the helper also sends the primary key, which the procedure uses to find
			// the row.
			clsDALPortalSettingParameter lclsDALPortalSettingParameter = new clsDALPortalSettingParameter();

			try
			{
				intAffectedRows = 0;

				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdUpdateCommand;
				lcmdUpdateCommand = new SqlCommand();
				lcmdUpdateCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spUpdatePortalSetting";
				lcmdUpdateCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lclsDALPortalSettingParameter.SetParameter(ref lcmdUpdateCommand, vdrPortalSetting, clsEnum.enmSQLOperation.Update);

				lcmdUpdateCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Insert the details into DB and find out the rows affected.
				intAffectedRows = lcmdUpdateCommand.ExecuteNonQuery();
				
				// Zero rows means the key was not found, so the caller gets false and no
				// exception.
				if (intAffectedRows == 0)	
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}
    /// <summary>
    /// The update method that updates the row into the tblPortalSetting table using the Regional database value.
    /// </summary>
    /// <param name="vdrPortalSetting">The Regional Dataset PortalSetting row.</param>
    public bool UpdateRow(
      dstPortalSetting.tblPortalSettingRow vdrPortalSetting,
      ref SqlConnection rcnn,
      ref SqlTransaction rtrn)
    {
      // Transactional overload: uses the caller's open connection and transaction and leaves
      // commit or rollback to the caller.
      bool lblnSuccess = true;

      string lstrSQL;
      int intAffectedRows;

      clsDALPortalSettingParameter lclsDALPortalSettingParameter = new clsDALPortalSettingParameter();

      try
      {
        intAffectedRows = 0;

        //Create a command object with the SelectCommand.
        SqlCommand lcmdUpdateCommand;
        lcmdUpdateCommand = new SqlCommand();
        lcmdUpdateCommand.CommandType = CommandType.StoredProcedure;

        //SQL procedure.
        lstrSQL = "spUpdatePortalSetting";
        lcmdUpdateCommand.CommandText = lstrSQL;
        //Add these parameters to the SqlCommand object.
        lclsDALPortalSettingParameter.SetParameter(ref lcmdUpdateCommand, vdrPortalSetting, clsEnum.enmSQLOperation.Update);

        lcmdUpdateCommand.Connection = rcnn;
        lcmdUpdateCommand.Transaction = rtrn;

        //Insert the details into DB and find out the rows affected.
        intAffectedRows = lcmdUpdateCommand.ExecuteNonQuery();
				
        // False here does not roll back the transaction; the caller decides what to do with it.
        if (intAffectedRows == 0)	
        {
          lblnSuccess = false;
        }
      }
      catch (SqlException e)
      {
        lblnSuccess = false;
        throw e;
      }
      catch(Exception e)
      {
        lblnSuccess = false;
        throw e;
      }

      return lblnSuccess;
    }
		/// <summary>
		/// Selects the row from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the AEContactFK.</param>
		/// <param name="rdtPortalSetting">The Regional Dataset PortalSetting (tblPortalSetting) data table.</param>
		public bool SelectByFKAEContact(int vintFK,
			ref dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
		{
			// Loads every setting row linked to the given contact key; false when none are linked.
			bool lblnSuccess = true;
			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spSelectByFKForPortalSettingByAEContact";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngFK",	SqlDbType.Int).Value = vintFK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure.
				rdtPortalSetting.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalSetting.Rows.Count == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// Selects the row from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the CredentialFK.</param>
		/// <param name="rdtPortalSetting">The Regional Dataset PortalSetting (tblPortalSetting) data table.</param>
		public bool SelectByFKCredential(int vintFK,
			ref dstPortalSetting.tblPortalSettingDataTable rdtPortalSetting)
		{
			// Loads every setting row linked to the given credential key; false when none are
			// linked.
			bool lblnSuccess = true;
			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spSelectByFKForPortalSettingByCredential";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngFK",	SqlDbType.Int).Value = vintFK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure.
				rdtPortalSetting.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalSetting.Rows.Count == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// The delete method that deletes the rows from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the AEContactFK.</param>
		public bool DeleteByFKAEContact(
			int vintFK)
		{
			// May delete several rows at once; it returns false only when none were linked to the
			// key.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";
			int intAffectedRows;

			try
			{
				intAffectedRows = 0;

				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdDeleteCommand;
				lcmdDeleteCommand = new SqlCommand();
				lcmdDeleteCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spDeleteByFKForPortalSettingByAEContact";
				lcmdDeleteCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdDeleteCommand.Parameters.Add("@lngFK",	SqlDbType.Int).Value = vintFK;

				lcmdDeleteCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure and find out rows affected.
				intAffectedRows = lcmdDeleteCommand.ExecuteNonQuery();

				// Any positive count counts as success, no matter how many rows were removed.
				if (intAffectedRows == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// The delete method that deletes the rows from the tblPortalSetting table using the Regional database value.
		/// </summary>
		/// <param name="vintFK">The Foreign Key of the CredentialFK.</param>
		public bool DeleteByFKCredential(
			int vintFK)
		{
			// Removes all settings linked to the credential key and returns false when none
			// matched.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";
			int intAffectedRows;

			try
			{
				intAffectedRows = 0;

				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdDeleteCommand;
				lcmdDeleteCommand = new SqlCommand();
				lcmdDeleteCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spDeleteByFKForPortalSettingByCredential";
				lcmdDeleteCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdDeleteCommand.Parameters.Add("@lngFK",	SqlDbType.Int).Value = vintFK;

				lcmdDeleteCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();
				try
				{

				//Get data using supplied procedure and find out rows affected.
				intAffectedRows = lcmdDeleteCommand.ExecuteNonQuery();

				if (intAffectedRows == 0)
				{
					lblnSuccess = false;
				}
				}
				finally
				{
				//Close connection with DB.
				lcnnSQLAccess.Close();
				}
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}
	}
}
