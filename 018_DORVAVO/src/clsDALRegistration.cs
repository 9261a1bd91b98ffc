/*
 * Selects, deletes, inserts and updates registration rows through stored procedures, filling a
 * generated typed table or reading a typed row. Methods without connection arguments get a
 * connection string from clsConnection, open their own connection for one command and close it
 * again. The insert and update overloads that take a connection and transaction run on the
 * caller's open connection and leave commit, rollback and closing to the caller. Insert and update
 * leave the mapping of column values to clsDALRegistrationParameter. A false return signals that
 * no row was found or affected, while errors are rethrown as exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// The class has no fields: each method builds its connection and command locally, so one
	/// instance can serve any number of calls.
	/// </summary>
	public class clsDALRegistration
	{

        #region Typed Data Readers
		/// <summary>
		/// Loads the row whose key is vintPK into rdtRegistration. Load adds to rows the table
		/// already holds, so the empty test below counts those too; a table passed in with rows
		/// never yields false.
		/// </summary>
		public bool SelectRow(int vintPK, ref Datasets.Standard.dstRegistration.tblRegistrationDataTable rdtRegistration)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsDALReader = new clsConnection();
				// The connection-string result becomes the starting return value. If it is false,
				// the method still returns false when the row is found.
				blnMethodSucceeded = clsDALReader.GetConnectionString(ref strConnectionString);

				using (SqlConnection myConnection = new SqlConnection(strConnectionString))
				{
					using (SqlCommand myCommand = new SqlCommand())
					{
						// Create the CommandText.
						myCommand.CommandType = CommandType.StoredProcedure;
						strStoredProcedureName = "spSelect1Registration";
						myCommand.CommandText = strStoredProcedureName;

						//Create parameters
						myCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

						//Open the connection
						myCommand.Connection = myConnection;
						// The reader needs an open connection, and Load consumes it fully before
						// Close runs below.
						myConnection.Open();

						// Load the typed DataTable.
						rdtRegistration.Load(myCommand.ExecuteReader());

						if (rdtRegistration.Rows.Count == 0) {
							blnMethodSucceeded = false;
						}

						// This Close runs only on the normal path; after an exception, leaving the
						// using blocks still closes the connection.
						myConnection.Close();
					}
				}
			}
			catch (SqlException objSQLException)
			{
				// SqlException is caught apart from other exceptions but handled the same way:
				// both are passed on to the caller.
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
		/// Loads all registration rows. The result is false when the table is empty afterwards, and
		/// also when the connection-string lookup returned false.
		/// </summary>
		public bool SelectRows(ref Datasets.Standard.dstRegistration.tblRegistrationDataTable rdtRegistration)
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
						strStoredProcedureName = "spSelectAllRegistration";
						myCommand.CommandText = strStoredProcedureName;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Load the typed DataTable.
						rdtRegistration.Load(myCommand.ExecuteReader());

						if (rdtRegistration.Rows.Count == 0) {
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
						strStoredProcedureName = "spDelete1Registration";
						myCommand.CommandText = strStoredProcedureName;

						//Create Parameter
						myCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do delete.
						intRowsAffected = myCommand.ExecuteNonQuery();
						// If the procedure switches row counts off, ExecuteNonQuery returns -1,
						// which is not 0, so the result stays true.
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
		/// Removes every registration row with a single procedure call. Zero affected rows gives
		/// false.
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
						strStoredProcedureName = "spDeleteAllRegistration";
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
		/// Inserts the row on a private connection and passes back in rintPKRowJustInserted the
		/// first value of the first row the procedure returns.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			clsDALRegistrationParameter clsDALParameter = new clsDALRegistrationParameter();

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
						strStoredProcedureName = "spInsertRegistration";
						myCommand.CommandText = strStoredProcedureName;
						// Insert mode is passed, so the parameter class is not asked for the
						// update key. This must run before ExecuteScalar so the command carries
						// the column values.
						clsDALParameter.SetParameter(ref myCommand, vdrRegistration, clsEnum.enmSQLOperation.Insert);
						//Open the connection
						myCommand.Connection = myConnection;
						// The scalar read below is cast straight to int. A DBNull, null or boxed
						// decimal from the procedure makes the cast throw, and the ref argument
						// keeps its old value.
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
		/// This insert joins a transaction the caller owns. rcnn must already be open and rtrn
		/// begun on it. Nothing here opens, commits or closes them, so the row is kept or undone
		/// only by the caller's commit or rollback.
		/// </summary>
		public bool InsertRow
		(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			clsDALRegistrationParameter clsDALParameter = new clsDALRegistrationParameter();

			try
			{
				SqlCommand myCommand = new SqlCommand();
				using (myCommand)
				{
					// Create the CommandText.
					myCommand.CommandType = CommandType.StoredProcedure;
					strStoredProcedureName = "spInsertRegistration";
					myCommand.CommandText = strStoredProcedureName;
					clsDALParameter.SetParameter(ref myCommand, vdrRegistration, clsEnum.enmSQLOperation.Insert);
					
					//Use the caller's connection and transaction
					myCommand.Connection = rcnn;
					// SqlClient refuses to run a command on a connection with a pending local
					// transaction unless the command's Transaction is set to it.
					myCommand.Transaction = rtrn;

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
		/// Updates through the procedure on a private connection, with the row mapped in Update
		/// mode. The result is false when the procedure reports zero rows changed.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			clsDALRegistrationParameter clsDALParameter = new clsDALRegistrationParameter();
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
						strStoredProcedureName = "spUpdateRegistration";
						myCommand.CommandText = strStoredProcedureName;
						clsDALParameter.SetParameter(ref myCommand, vdrRegistration, clsEnum.enmSQLOperation.Update);
						//Open the connection
						myCommand.Connection = myConnection;
						myConnection.Open();

						// Do update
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

		/// <summary>
		/// This update runs inside the caller's transaction, so its changes last only if the caller
		/// later commits rtrn.
		/// </summary>
		public bool UpdateRow
		(Datasets.Standard.dstRegistration.tblRegistrationRow vdrRegistration, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnMethodSucceeded = true;
			string strStoredProcedureName = "";
			int intRowsAffected = 0;
			clsDALRegistrationParameter clsDALParameter = new clsDALRegistrationParameter();
			try
			{
				SqlCommand myCommand = new SqlCommand();
				using (myCommand)
				{
					// Create the CommandText.
					myCommand.CommandType = CommandType.StoredProcedure;
					strStoredProcedureName = "spUpdateRegistration";
					myCommand.CommandText = strStoredProcedureName;
					clsDALParameter.SetParameter(ref myCommand, vdrRegistration, clsEnum.enmSQLOperation.Update);
					
					//Use the caller's connection and transaction
					myCommand.Connection = rcnn;
					myCommand.Transaction = rtrn;

					// Do update
					intRowsAffected = myCommand.ExecuteNonQuery();
					// A zero count returns false but leaves the transaction open and untouched;
					// the caller decides whether to roll back.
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

	}
}
