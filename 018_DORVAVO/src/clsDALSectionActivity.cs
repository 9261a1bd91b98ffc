/*
 * Reads, writes and deletes section-activity rows through stored procedures, plus methods that
 * select or delete by a section or an activity foreign key. The self-contained methods fetch a
 * connection string from clsConnection, open a private connection for one command and close it
 * again. The insert and update overloads that take a connection and transaction run on the
 * caller's open connection, so several writes can commit or roll back together. Column values
 * reach the insert and update procedures through clsDALSectionActivityParameter. A false return
 * means nothing was found or affected, while database and other errors are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// The class keeps no fields, so separate calls share nothing but the connection string each
	/// one looks up again.
	/// </summary>
	public class clsDALSectionActivity
	{

        #region Typed Data Readers
		/// <summary>
		/// Fetches one row by key into the caller's typed table. Load appends, so the empty test
		/// counts every row present afterwards; for false to mean nothing was returned, pass an
		/// empty table.
		/// </summary>
		public bool SelectRow(int vintPK, ref Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsDALReader = new clsConnection();
				// Whatever GetConnectionString returns becomes the starting result. A false from
				// it is returned even when the select finds the row.
				blnMethodSucceeded = clsDALReader.GetConnectionString(ref strConnectionString);

				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spSelect1SectionActivity";
						myCommand.CommandText = strStoredProcedureName;

						//Create parameters
						myCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

						//Open the connection
						myCommand.Connection = myConnection;
						// The connection is assigned before Open. It must stay open until Load has
						// read the whole reader, which is why Close comes after the row count
						// check.
						myConnection.Open();

						// Load the typed DataTable.
						rdtSectionActivity.Load(myCommand.ExecuteReader());

						if (rdtSectionActivity.Rows.Count == 0) {
							blnMethodSucceeded = false;
						}

						// On an exception this Close is skipped, but leaving the using block still
						// disposes the connection.
						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				// Both catch blocks pass the exception on to the caller, so callers must handle
				// errors as exceptions and not through the return value.
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}

		/// <summary>
		/// Loads every row the all-rows procedure returns. False comes either from an empty table
		/// after loading or from a false connection-string lookup, and the return value alone does
		/// not tell these apart.
		/// </summary>
		public bool SelectRows(ref Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsDALReader = new clsConnection();
				blnMethodSucceeded = clsDALReader.GetConnectionString(ref strConnectionString);

				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spSelectAllSectionActivity";
						myCommand.CommandText = strStoredProcedureName;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Load the typed DataTable.
						rdtSectionActivity.Load(myCommand.ExecuteReader());

						if (rdtSectionActivity.Rows.Count == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();

					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
		#endregion

		#region Deletes
		public bool DeleteRow(int vintPK)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection clsDALDeleter = new clsConnection();
				blnMethodSucceeded = clsDALDeleter.GetConnectionString(ref strConnectionString);


				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spDelete1SectionActivity";
						myCommand.CommandText = strStoredProcedureName;

						//Create Parameter
						myCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do delete.
						intRowsAffected = myCommand.ExecuteNonQuery();
						// Only a count of exactly 0 gives false. A count of -1, which
						// ExecuteNonQuery returns when the procedure suppresses row counts, leaves
						// the result true.
						if (intRowsAffected == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;
		}

		/// <summary>
		/// Removes all section-activity rows with one procedure call and no parameters. Zero
		/// affected rows gives false.
		/// </summary>
		public bool DeleteRows() {

			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection clsDALDeleter = new clsConnection();
				blnMethodSucceeded = clsDALDeleter.GetConnectionString(ref strConnectionString);


				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spDeleteAllSectionActivity";
						myCommand.CommandText = strStoredProcedureName;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do delete.
						intRowsAffected = myCommand.ExecuteNonQuery();
						if (intRowsAffected == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
		#endregion

		#region Inserts
		/// <summary>
		/// Inserts one row on a private connection and writes the procedure's returned key into
		/// rintPKRowJustInserted. That ref value changes only if ExecuteScalar succeeds and the
		/// cast holds.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			clsDALSectionActivityParameter clsDALParameter = new clsDALSectionActivityParameter();

			try
			{
				clsConnection clsDALInserter = new clsConnection();
				blnMethodSucceeded = clsDALInserter.GetConnectionString(ref strConnectionString);
				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					SqlCommand myCommand = new SqlCommand();
					using (myCommand)
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spInsertSectionActivity";
						myCommand.CommandText = strStoredProcedureName;
						// Insert mode is passed, and the parameters must be in place before the
						// command runs so every column value is sent.
						clsDALParameter.SetParameter(ref myCommand, vdrSectionActivity, clsEnum.enmSQLOperation.Insert);
						//Open the connection
						myCommand.Connection = myConnection;
						// The scalar below is cast straight to int, so the procedure's first
						// returned value must be a non-null int. DBNull or a boxed decimal makes
						// the cast throw.
						myConnection.Open();

						//Do insert.
						rintPKRowJustInserted = (int)myCommand.ExecuteScalar();

						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}

		/// <summary>
		/// This insert joins the caller's transaction: rcnn must already be open and rtrn begun on
		/// it. Nothing here opens, commits or closes them, so a later rollback by the caller also
		/// undoes this row.
		/// </summary>
		public bool InsertRow
		(Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			clsDALSectionActivityParameter clsDALParameter = new clsDALSectionActivityParameter();

			try
			{
				SqlCommand myCommand = new SqlCommand();
				using (myCommand)
				{
					// Create the CommandText.
					myCommand.CommandType = CommandType.StoredProcedure;
					strStoredProcedureName = "spInsertSectionActivity";
					myCommand.CommandText = strStoredProcedureName;
					clsDALParameter.SetParameter(ref myCommand, vdrSectionActivity, clsEnum.enmSQLOperation.Insert);
					
					//Use the caller's connection and transaction
					myCommand.Connection = rcnn;
					// Without this assignment SqlClient refuses to execute on a connection that
					// has a pending local transaction.
					myCommand.Transaction = rtrn;

					// The key is read inside the transaction, so the caller can pass it to later
					// commands in the same transaction before committing.
					rintPKRowJustInserted = (int)myCommand.ExecuteScalar();
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
		#endregion

		#region Updates
		/// <summary>
		/// Writes the row's values through the update procedure on a private connection, handing
		/// the row to the parameter class in Update mode.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			clsDALSectionActivityParameter clsDALParameter = new clsDALSectionActivityParameter();
			try
			{
				clsConnection clsDALUpdater = new clsConnection();
				blnMethodSucceeded = clsDALUpdater.GetConnectionString(ref strConnectionString);


				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					SqlCommand myCommand = new SqlCommand();
					using (myCommand)
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spUpdateSectionActivity";
						myCommand.CommandText = strStoredProcedureName;
						clsDALParameter.SetParameter(ref myCommand, vdrSectionActivity, clsEnum.enmSQLOperation.Update);
						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do update
						intRowsAffected = myCommand.ExecuteNonQuery();
						// A missing match shows up only as false from a count of 0; no exception
						// is raised for it.
						if (intRowsAffected == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}

		/// <summary>
		/// This update runs in the caller's transaction. A false result leaves the transaction
		/// open, so the caller chooses whether to commit or roll back.
		/// </summary>
		public bool UpdateRow
		(Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			int intRowsAffected = 0;
			clsDALSectionActivityParameter clsDALParameter = new clsDALSectionActivityParameter();
			try
			{
				SqlCommand myCommand = new SqlCommand();
				using (myCommand)
				{
					// Create the CommandText.
					myCommand.CommandType = CommandType.StoredProcedure;
					strStoredProcedureName = "spUpdateSectionActivity";
					myCommand.CommandText = strStoredProcedureName;
					clsDALParameter.SetParameter(ref myCommand, vdrSectionActivity, clsEnum.enmSQLOperation.Update);
					
					//Use the caller's connection and transaction
					myCommand.Connection = rcnn;
					myCommand.Transaction = rtrn;

					// Do update
					intRowsAffected = myCommand.ExecuteNonQuery();
					// This count covers only this command, not earlier work in the same
					// transaction.
					if (intRowsAffected == 0) {
						blnMethodSucceeded = false;
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
		#endregion

		#region Foreign Key Selects
		public bool SelectByFKSection(int vintFK, ref Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsDALReader = new clsConnection();
				blnMethodSucceeded = clsDALReader.GetConnectionString(ref strConnectionString);

				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spSelectByFKForSectionActivityBySection";
						myCommand.CommandText = strStoredProcedureName;

						//Create parameter
						myCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Load the typed DataTable.
						rdtSectionActivity.Load(myCommand.ExecuteReader());

						// With a fresh table, a section that yields no rows ends here with a count
						// of 0, giving false.
						if (rdtSectionActivity.Rows.Count == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();

					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}

		/// <summary>
		/// Same as the section lookup but through the activity procedure. For example, an activity
		/// that yields two rows adds two rows to the caller's table.
		/// </summary>
		public bool SelectByFKActivity(int vintFK, ref Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsDALReader = new clsConnection();
				blnMethodSucceeded = clsDALReader.GetConnectionString(ref strConnectionString);

				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spSelectByFKForSectionActivityByActivity";
						myCommand.CommandText = strStoredProcedureName;

						//Create parameter
						myCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Load the typed DataTable.
						rdtSectionActivity.Load(myCommand.ExecuteReader());

						// Rows already in the table before the call keep the count above 0, so
						// false appears only when the table ends up empty.
						if (rdtSectionActivity.Rows.Count == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();

					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
		#endregion

		#region Foreign Key Deletes
		/// <summary>
		/// Deletes through the section foreign key, so one call may remove several rows. For
		/// example, 3 affected rows returns true; only 0 gives false.
		/// </summary>
		public bool DeleteByFKSection(int vintFK)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection clsDALDeleter = new clsConnection();
				blnMethodSucceeded = clsDALDeleter.GetConnectionString(ref strConnectionString);


				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spDeleteByFKForSectionActivityBySection";
						myCommand.CommandText = strStoredProcedureName;

						//Create Parameter
						myCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = (vintFK);

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do delete.
						intRowsAffected = myCommand.ExecuteNonQuery();
						// Zero affected rows gives false even when the delete itself ran without
						// error.
						if (intRowsAffected == 0) {
							blnMethodSucceeded = false;
						}

						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}

		public bool DeleteByFKActivity(int vintFK)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			try
			{
				clsConnection clsDALDeleter = new clsConnection();
				blnMethodSucceeded = clsDALDeleter.GetConnectionString(ref strConnectionString);


				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spDeleteByFKForSectionActivityByActivity";
						myCommand.CommandText = strStoredProcedureName;

						//Create Parameter
						myCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = (vintFK);

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do delete.
						intRowsAffected = myCommand.ExecuteNonQuery();
						if (intRowsAffected == 0) {
							// As with the other deletes, a -1 count from a procedure that
							// suppresses row counts still counts as success here.
							blnMethodSucceeded = false;
						}

						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				blnMethodSucceeded = false;
				throw objSQLException;
			}
			catch (Exception objException)
			{
				blnMethodSucceeded = false;
				throw objException;
			}

			return blnMethodSucceeded;

		}
		#endregion
	}
}
