/*
 * Reads and writes rows of the TempWPKUpdate table through named stored procedures, one public
 * method per operation. Most methods build their own SqlConnection from the string clsConnection
 * supplies, open it just before executing and close it afterwards. The overloads that take a
 * connection and transaction instead run on the caller's open connection and leave opening,
 * committing and closing to the caller. Insert and update pass the row to
 * clsDALTempWPKUpdateParameter.SetParameter to fill the command's parameters before it runs. A
 * false return reports an empty result, no affected row, or a false from GetConnectionString;
 * every error propagates as an exception.
 */
using System;
using clsEnum = DORVAVO.clsEnum;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Has no fields, so one instance can serve any number of calls.
	/// </summary>
	public class clsDALTempWPKUpdate
	{
		/// <summary>
		/// Loads the row keyed by vintPK into the caller's table through spSelect1TempWPKUpdate,
		/// and returns false when the table is empty afterward, for example when no row has that
		/// key.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempWPKUpdate.tblTempWPKUpdateDataTable rdtTempWPKUpdate)
		{
			bool returnValue = true;
			string commandText = "";
			string connString = "";

			try {
				clsConnection dalConnection = new clsConnection();
				// returnValue starts from GetConnectionString's result, and the later steps can
				// only set it to false. So a false here makes the method return false even if rows
				// load.
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdSelect = new SqlCommand();

				cmdSelect.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spSelect1TempWPKUpdate";

				cmdSelect.CommandText = commandText;

				cmdSelect.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				cmdSelect.Connection = cnn;

				cnn.Open();
				// Load adds the reader's rows to whatever the table already held, and Rows.Count
				// counts them all. A table passed in with rows already in it therefore never trips
				// the empty check.
				rdtTempWPKUpdate.Load(cmdSelect.ExecuteReader());
				if (rdtTempWPKUpdate.Rows.Count == 0) {
					returnValue = false;
				}
				cnn.Close();
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				DataRow[] terrors = rdtTempWPKUpdate.GetErrors();
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Same flow as SelectRow, but spSelectAllTempWPKUpdate takes no parameters, so false means
		/// nothing was loaded and the table was empty to begin with.
		/// </summary>
		public bool SelectRows(ref dstTempWPKUpdate.tblTempWPKUpdateDataTable rdtTempWPKUpdate)
		{
			bool returnValue = true;
			string commandText = "";
			string connString = "";

			try {
				clsConnection dalConnection = new clsConnection();
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdSelect = new SqlCommand();

				cmdSelect.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spSelectAllTempWPKUpdate";

				cmdSelect.CommandText = commandText;

				cmdSelect.Connection = cnn;

				cnn.Open();
				rdtTempWPKUpdate.Load(cmdSelect.ExecuteReader());
				if (rdtTempWPKUpdate.Rows.Count == 0) {
					returnValue = false;
				}
				cnn.Close();
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				DataRow[] terrors = rdtTempWPKUpdate.GetErrors();
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Deletes the row keyed by vintPK. A key with no matching row returns false rather than
		/// throwing, because only the affected-row count decides the result.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{

			bool returnValue = true;
			string commandText = "";
			string connString = "";
			int rows = 0;

			try {
				clsConnection dalConnection = new clsConnection();
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdDelete = new SqlCommand();

				cmdDelete.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spDelete1TempWPKUpdate";

				cmdDelete.CommandText = commandText;

				cmdDelete.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				cmdDelete.Connection = cnn;

				cnn.Open();
				// ExecuteNonQuery returns -1 when the procedure suppresses row counts, and -1
				// passes this zero check as success.
				rows = cmdDelete.ExecuteNonQuery();
				if ((rows == 0)) {
					returnValue = false;
				}
				cnn.Close();
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Deletes every row through spDeleteAllTempWPKUpdate; the method returns false when
		/// nothing was deleted, including when the table was already empty.
		/// </summary>
		public bool DeleteRows()
		{

			bool returnValue = true;
			string commandText = "";
			string connString = "";
			int rows = 0;

			try {
				clsConnection dalConnection = new clsConnection();
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdDelete = new SqlCommand();

				cmdDelete.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spDeleteAllTempWPKUpdate";

				cmdDelete.CommandText = commandText;

				cmdDelete.Connection = cnn;

				cnn.Open();
				rows = cmdDelete.ExecuteNonQuery();
				if ((rows == 0)) {
					returnValue = false;
				}
				cnn.Close();
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Inserts the row and writes the new key into rintPKRowJustInserted, which keeps its old
		/// value if anything throws before the assignment.
		/// </summary>
		public bool InsertRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref int rintPKRowJustInserted)
		{

			bool returnValue = true;
			string commandText = "";
			string connString = "";
			clsDALTempWPKUpdateParameter daoTempWPKUpdateParameter = new clsDALTempWPKUpdateParameter();

			try {
				clsConnection dalConnection = new clsConnection();
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdInsert = new SqlCommand();

				cmdInsert.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spInsertTempWPKUpdate";

				cmdInsert.CommandText = commandText;

				// pass reference of command here do not want to create connection in two places
				daoTempWPKUpdateParameter.SetParameter(ref cmdInsert, vdrTempWPKUpdate, clsEnum.enmSQLOperation.Insert);

				cmdInsert.Connection = cnn;
				cnn.Open();

				// The procedure must return the new key as an int in the first column of its first
				// row. An empty result makes ExecuteScalar return null and the unboxing cast
				// throw, and any other type throws InvalidCastException.
				rintPKRowJustInserted = (int)cmdInsert.ExecuteScalar();

				cnn.Close();

			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Runs on the caller's connection, which must already be open. It never opens, closes,
		/// commits or rolls back, so the insert becomes permanent only when the caller commits
		/// rtrn.
		/// </summary>
		public bool InsertRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool returnValue = true;
			string commandText = "";
			clsDALTempWPKUpdateParameter daoTempWPKUpdateParameter = new clsDALTempWPKUpdateParameter();

			try {

				SqlCommand cmdInsert = new SqlCommand();

				cmdInsert.CommandType = CommandType.StoredProcedure;

				commandText = "spInsertTempWPKUpdate";

				cmdInsert.CommandText = commandText;
				// pass reference of command here do not want to create connection in two places
				daoTempWPKUpdateParameter.SetParameter(ref cmdInsert, vdrTempWPKUpdate, clsEnum.enmSQLOperation.Insert);

				cmdInsert.Connection = rcnn;
				// A command on a connection with a pending local transaction must be enlisted in
				// it, or executing it throws InvalidOperationException.
				cmdInsert.Transaction = rtrn;

				rintPKRowJustInserted = (int)cmdInsert.ExecuteScalar();

			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Sends the row through spUpdateTempWPKUpdate with parameters that SetParameter fills in
		/// Update mode, and returns false when the procedure reports no affected row.
		/// </summary>
		public bool UpdateRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate)
		{
			bool returnValue = true;
			string commandText = "";
			string connString = "";
			int rows = 0;
			clsDALTempWPKUpdateParameter daoTempWPKUpdateParameter = new clsDALTempWPKUpdateParameter();

			try {

				clsConnection dalConnection = new clsConnection();
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdUpdate = new SqlCommand();

				cmdUpdate.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spUpdateTempWPKUpdate";

				cmdUpdate.CommandText = commandText;

				//pass reference of command here do not want to create connection in two places
				daoTempWPKUpdateParameter.SetParameter(ref cmdUpdate, vdrTempWPKUpdate, clsEnum.enmSQLOperation.Update);


				cmdUpdate.Connection = cnn;

				cnn.Open();
				rows = cmdUpdate.ExecuteNonQuery();
				if ((rows == 0)) {
					returnValue = false;
				}
				cnn.Close();
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				returnValue = false;
				throw e;
			}

			return returnValue;
		}

		/// <summary>
		/// Same as the other UpdateRow, but it works inside the caller's open connection and
		/// transaction and leaves both as they were.
		/// </summary>
		public bool UpdateRow(dstTempWPKUpdate.tblTempWPKUpdateRow vdrTempWPKUpdate, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool returnValue = true;
			string commandText = "";
			int rows = 0;
			clsDALTempWPKUpdateParameter daoTempWPKUpdateParameter = new clsDALTempWPKUpdateParameter();

			try {
				SqlCommand cmdUpdate = new SqlCommand();

				cmdUpdate.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spUpdateTempWPKUpdate";

				cmdUpdate.CommandText = commandText;

				//pass reference of command here do not want to create connection in two places
				daoTempWPKUpdateParameter.SetParameter(ref cmdUpdate, vdrTempWPKUpdate, clsEnum.enmSQLOperation.Update);


				cmdUpdate.Connection = rcnn;
				cmdUpdate.Transaction = rtrn;
				rows = cmdUpdate.ExecuteNonQuery();
				if ((rows == 0)) {
					returnValue = false;
				}
			} catch (SqlException) {
				returnValue = false;
				throw;
			} catch (Exception) {
				returnValue = false;
				throw;
			}

			return returnValue;
		}

		public bool SelectByEnumProcessState(int venm, ref dstTempWPKUpdate.tblTempWPKUpdateDataTable rdtTempWPKUpdate)
		{
			bool returnValue = true;
			string commandText = "";
			string connString = "";

			try {
				clsConnection dalConnection = new clsConnection();
				returnValue = dalConnection.GetConnectionString(ref connString);

				SqlConnection cnn = new SqlConnection(connString);
				SqlCommand cmdSelect = new SqlCommand();

				cmdSelect.CommandType = System.Data.CommandType.StoredProcedure;

				commandText = "spSelectByEnumForTempWPKUpdateByProcessState";

				cmdSelect.CommandText = commandText;

				cmdSelect.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venm;

				cmdSelect.Connection = cnn;

				cnn.Open();
				rdtTempWPKUpdate.Load(cmdSelect.ExecuteReader());
				if (rdtTempWPKUpdate.Rows.Count == 0) {
					returnValue = false;
				}
				cnn.Close();
			} catch (SqlException e) {
				returnValue = false;
				throw e;
			} catch (Exception e) {
				DataRow[] terrors = rdtTempWPKUpdate.GetErrors();
				returnValue = false;
				throw e;
			}

			return returnValue;
		}
	}
}
