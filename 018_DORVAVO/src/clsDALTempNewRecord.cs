using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;

namespace DORVAVO {
	/// <summary>
	/// Each method opens its own connection from clsConnection and runs one stored procedure,
	/// except the InsertRow and UpdateRow overloads that take a caller's connection and
	/// transaction. A false return only means no row was found or affected; database and other
	/// errors are rethrown to the caller.
	/// </summary>
	public class clsDALTempNewRecord {

		/// <summary>
		/// Fills the caller's table with the row for one key through spSelect1TempNewRecord.
		/// Returns false when the table is still empty after the load.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spSelect1TempNewRecord";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				// DataTable.Load adds to whatever rows the table already holds, so the count check
				// below sees those too. If the caller passes a table with 3 rows and the procedure
				// returns none, the table still has 3 rows and the method returns true.
				rdtTempNewRecord.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Loads every staging row through spSelectAllTempNewRecord. Returns false when the table
		/// ends up empty, so an empty staging table looks the same as a lookup that found nothing.
		/// </summary>
		public bool SelectRows(ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRows = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRows.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spSelectAllTempNewRecord";
				//Specify the name of the stored procedure
				cmdSelectRows.CommandText = strException;
				//Connect the command to the connection
				cmdSelectRows.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecord.Load(cmdSelectRows.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Removes one row by key. Returns false when the procedure reports zero rows affected, for
		/// example when the key does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			int intRowsAffectedCount = 0;
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdDeleteRow = new SqlCommand();
				//Set the command type as store procedure
				cmdDeleteRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spDelete1TempNewRecord";
				//Specify the name of the stored procedure
				cmdDeleteRow.CommandText = strException;
				//Add the parameter to the command
				cmdDeleteRow.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				//Connect the command to the connection
				cmdDeleteRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				//Execute the query
				intRowsAffectedCount = cmdDeleteRow.ExecuteNonQuery();
				//Check the number of rows affected
				if (intRowsAffectedCount==0) {
					// ExecuteNonQuery returns -1 when the procedure runs with SET NOCOUNT ON, and
					// it counts rows changed by triggers as well. So this check only catches an
					// exact zero.
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch, rethrow and exceptions
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Runs spDeleteAllTempNewRecord. When the table was already empty, zero rows are affected
		/// and the method returns false, which is not an error.
		/// </summary>
		public bool DeleteRows() {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			int intRowsAffectedCount = 0;
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdDeleteRows = new SqlCommand();
				//Set the command type as store procedure
				cmdDeleteRows.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spDeleteAllTempNewRecord";
				//Specify the name of the stored procedure
				cmdDeleteRows.CommandText = strException;
				//Connect the command to the connection
				cmdDeleteRows.Connection = objConn;
				//Open the connection
				objConn.Open();
				//Execute the query
				intRowsAffectedCount = cmdDeleteRows.ExecuteNonQuery();
				//Check the number of rows affected
				if (intRowsAffectedCount==0) {
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch, rethrow and exceptions
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// The procedure must return the new key as the first column of its first row, and that
		/// value must be an int. A null result or a different type, such as a decimal from
		/// SCOPE_IDENTITY, makes the cast throw after the row has already been written. Parameters
		/// are added by clsDALTempNewRecordParameter in Insert mode, so their names must match
		/// spInsertTempNewRecord.
		/// </summary>
		public bool InsertRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, ref int rintPKRowJustInserted) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			clsDALTempNewRecordParameter clsTempNewRecordParameterObj = new clsDALTempNewRecordParameter();
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdInsertRow = new SqlCommand();
				//Set the command type as store procedure
				cmdInsertRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spInsertTempNewRecord";
				//Specify the name of the stored procedure
				cmdInsertRow.CommandText = strException;
				//Add the parameters for the stored procedure
				clsTempNewRecordParameterObj.SetParameter(ref cmdInsertRow, vdrTempNewRecord, clsEnum.enmSQLOperation.Insert);
				//Connect the command to the connection
				cmdInsertRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				//To get PK of the row just inserted
				rintPKRowJustInserted = (int)cmdInsertRow.ExecuteScalar();
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// The caller owns rcnn and rtrn. The connection must already be open, and this method
		/// never opens, closes, commits or rolls back. The new key follows the same int-cast rule
		/// as the other InsertRow overload.
		/// </summary>
		public bool InsertRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn) {
			bool blnRetValue = true;
			string strException = "";
			clsDALTempNewRecordParameter clsTempNewRecordParameterObj = new clsDALTempNewRecordParameter();
			try {
				//Create a new command
				SqlCommand cmdInsertRow = new SqlCommand();
				//Set the command type as store procedure
				cmdInsertRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spInsertTempNewRecord";
				//Specify the name of the stored procedure
				cmdInsertRow.CommandText = strException;
				//Add the parameters for the stored procedure
				clsTempNewRecordParameterObj.SetParameter(ref cmdInsertRow, vdrTempNewRecord, clsEnum.enmSQLOperation.Insert);
				//Connect the command to the connection
				cmdInsertRow.Connection = rcnn;
				// SqlClient requires every command on a connection with a pending local
				// transaction to carry that transaction. Without this line ExecuteScalar throws
				// InvalidOperationException, and the insert would not take part in the caller's
				// commit or rollback.
				cmdInsertRow.Transaction = rtrn;
				//To get PK of the row just inserted
				rintPKRowJustInserted = (int)cmdInsertRow.ExecuteScalar();
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Updates one row from the typed row's values, with parameters added in Update mode.
		/// Returns false when no row matched, subject to the NOCOUNT rule noted at DeleteRow.
		/// </summary>
		public bool UpdateRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			int intRowsAffectedCount = 0;
			clsDALTempNewRecordParameter clsTempNewRecordParameterObj = new clsDALTempNewRecordParameter();
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdUpdateRow = new SqlCommand();
				//Set the command type as store procedure
				cmdUpdateRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spUpdateTempNewRecord";
				//Specify the name of the stored procedure
				cmdUpdateRow.CommandText = strException;
				//Add the parameters for the stored procedure
				clsTempNewRecordParameterObj.SetParameter(ref cmdUpdateRow, vdrTempNewRecord, clsEnum.enmSQLOperation.Update);
				//Connect the command to the connection
				cmdUpdateRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				//Execute query
				intRowsAffectedCount = cmdUpdateRow.ExecuteNonQuery();
				//Check the number of rows affected
				if (intRowsAffectedCount==0) {
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Same update as the other overload, but inside the caller's open connection and
		/// transaction. A false return leaves the transaction open, and the caller decides whether
		/// to roll back.
		/// </summary>
		public bool UpdateRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn) {
			bool blnRetValue = true;
			string strException = "";
			int intRowsAffectedCount = 0;
			clsDALTempNewRecordParameter clsTempNewRecordParameterObj = new clsDALTempNewRecordParameter();
			try {
				//Create a new command
				SqlCommand cmdUpdateRow = new SqlCommand();
				//Set the command type as store procedure
				cmdUpdateRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spUpdateTempNewRecord";
				//Specify the name of the stored procedure
				cmdUpdateRow.CommandText = strException;
				//Add the parameters for the stored procedure
				clsTempNewRecordParameterObj.SetParameter(ref cmdUpdateRow, vdrTempNewRecord, clsEnum.enmSQLOperation.Update);
				//Connect the command to the connection
				cmdUpdateRow.Connection = rcnn;
				// This must be the same transaction that is active on rcnn. Otherwise SqlClient
				// throws before the update runs.
				cmdUpdateRow.Transaction = rtrn;
				//Execute query
				intRowsAffectedCount = cmdUpdateRow.ExecuteNonQuery();
				//Check the number of rows affected
				if (intRowsAffectedCount==0) {
					blnRetValue = false;
				}
				//Catch and rethrow any errors
			}
			catch (SqlException) {
				blnRetValue = false;
				throw;
			}
			catch (Exception) {
				blnRetValue = false;
				throw;
			}
			return blnRetValue;
		}

		public bool SelectByEnumUpdateState(int venm, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spSelectByEnumForTempNewRecordByUpdateState";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecord.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Returns rows whose process state matches venm. The value is passed as a raw int, not as
		/// SyncProcessState, so it must match the numbers that UpdateTempNewRecordProcessState
		/// writes.
		/// </summary>
		public bool SelectByEnumProcessState(int venm, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spSelectByEnumForTempNewRecordByProcessState";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecord.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Loads the staging rows for one company key. The parameter is a SQL int, even though its
		/// name suggests a long.
		/// </summary>
		public bool SelectByWPKCompany(int vlngWPK, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spSelectByWPKForTempNewRecordByCompany";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecord.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Looks up staging rows by their web key and entity name. Either the web key or the entity
		/// name alone may match several rows, so both values are passed.
		/// </summary>
		public bool SelectByWebPrimaryKeyAndEntityName(long lngWebPrimaryKey, string strEntityName, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spxSelectTempNewRecordByWebPrimaryKeyAndEntityName";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngWebPrimaryKey", SqlDbType.BigInt).Value = lngWebPrimaryKey;
				// With no size given, SqlClient takes the length from the value. If strEntityName
				// is null, the parameter is not sent at all, and the procedure uses its default or
				// fails; passing SQL NULL needs DBNull.Value.
				cmdSelectRow.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = strEntityName;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecord.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue=false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Sets only the process state of one staging row. Returns false when the key matches no
		/// row.
		/// </summary>
		public bool UpdateTempNewRecordProcessState(int vlngPKTempNewRecord, GalneRen.Payroll.Enums.SyncProcessState vlngenmProcessState) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			int intRowsAffectedCount = 0;
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdUpdateRow = new SqlCommand();
				//Set the command type as store procedure
				cmdUpdateRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spxUpdateNewRecordProcessState";
				//Specify the name of the stored procedure
				cmdUpdateRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdUpdateRow.Parameters.Add("@lngPKTempNewRecord", SqlDbType.Int).Value = vlngPKTempNewRecord;
				// The enum is sent as its underlying int. Renumbering SyncProcessState changes the
				// meaning of values already stored in the database.
				cmdUpdateRow.Parameters.Add("@lngenmProcessState", SqlDbType.Int).Value = (int)vlngenmProcessState;
				//Connect the command to the connection
				cmdUpdateRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				//Execute query
				intRowsAffectedCount = cmdUpdateRow.ExecuteNonQuery();
				//Check the number of rows affected
				if (intRowsAffectedCount==0) {
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException) {
				blnRetValue = false;
				throw;
			}
			catch (Exception) {
				blnRetValue = false;
				throw;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Sets only the update state of one staging row, without touching its process state.
		/// Returns false when the key matches no row.
		/// </summary>
		public bool UpdateTempNewRecordUpdateState(int vlngPKTempNewRecord, GalneRen.Payroll.Enums.SyncState vlngenmUpdateState) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			int intRowsAffectedCount = 0;
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdUpdateRow = new SqlCommand();
				//Set the command type as store procedure
				cmdUpdateRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spxUpdateNewRecordUpdateState";
				//Specify the name of the stored procedure
				cmdUpdateRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdUpdateRow.Parameters.Add("@lngPKTempNewRecord", SqlDbType.Int).Value = vlngPKTempNewRecord;
				// Stored as the SyncState integer value. The rule at SelectByEnumUpdateState
				// depends on these numbers staying stable.
				cmdUpdateRow.Parameters.Add("@lngenmUpdateState", SqlDbType.Int).Value = (int)vlngenmUpdateState;
				//Connect the command to the connection
				cmdUpdateRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				//Execute query
				intRowsAffectedCount = cmdUpdateRow.ExecuteNonQuery();
				//Check the number of rows affected
				if (intRowsAffectedCount==0) {
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException) {
				blnRetValue = false;
				throw;
			}
			catch (Exception) {
				blnRetValue = false;
				throw;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Filters by both process state and company, so a row must match both values to be
		/// returned.
		/// </summary>
		public bool SelectByEnumProcessStateAndWPKCompany(int venm, int lngWPKCompany, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spxSelectByEnumForTempNewRecordByProcessStateAndWPKCompany";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmdSelectRow.Parameters.Add("@lngWPKCompany", SqlDbType.Int).Value = lngWPKCompany;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecord.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecord.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecord.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Fills the summary view table rather than tblTempNewRecord. The column names returned by
		/// the procedure must match vwTempNewRecordsSummary, or Load adds extra columns instead of
		/// filling the typed ones.
		/// </summary>
		public bool SelectTempNewRecordSummaryByEnumProcessStateAndWPKCompany(int venm, int lngWPKCompany, ref dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable rdtTempNewRecordSummary) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spxSelectByEnumForTempNewRecordSummaryByProcessStateAndWPKCompany";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmdSelectRow.Parameters.Add("@lngWPKCompany", SqlDbType.Int).Value = lngWPKCompany;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecordSummary.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecordSummary.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecordSummary.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}

		/// <summary>
		/// Summary across all companies for one process state. Returns false when the summary comes
		/// back empty.
		/// </summary>
		public bool SelectTempNewRecordSummaryByEnumProcessState(int venm, ref dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable rdtTempNewRecordSummary) {
			bool blnRetValue = true;
			string strException = "";
			string strConnection = "";
			try {
				//Get the connection
				clsConnection clsconnectionObj = new clsConnection();
				blnRetValue = clsconnectionObj.GetConnectionString(ref strConnection);
				//Create a new connection
				using (SqlConnection objConn = new SqlConnection(strConnection)) {
				//Create a new command
				SqlCommand cmdSelectRow = new SqlCommand();
				//Set the command type as store procedure
				cmdSelectRow.CommandType = CommandType.StoredProcedure;
				//Store the name of the stored procedure in the exception
				strException = "spxSelectByEnumForTempNewRecordSummaryByProcessState";
				//Specify the name of the stored procedure
				cmdSelectRow.CommandText = strException;
				//Add the parameters for the stored procedure
				cmdSelectRow.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				//Connect the command to the connection
				cmdSelectRow.Connection = objConn;
				//Open the connection
				objConn.Open();
				rdtTempNewRecordSummary.Load(cmdSelectRow.ExecuteReader());
				//Check for data
				if (rdtTempNewRecordSummary.Rows.Count==0) {
					//If there was no row, then return false
					blnRetValue = false;
				}
				//Close the connection
				objConn.Close();
				}
				//Catch and rethrow any errors
			}
			catch (SqlException SQLexc) {
				blnRetValue = false;
				throw SQLexc;
			}
			catch (Exception exc) {
				DataRow[] drowRoles = rdtTempNewRecordSummary.GetErrors();
				blnRetValue = false;
				throw exc;
			}
			return blnRetValue;
		}
	}
}
