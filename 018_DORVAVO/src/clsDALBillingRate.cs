/*
 * Wraps each stored procedure for billing rate records in a method that reads a connection string
 * from clsConnection, opens its own SqlConnection, runs one stored-procedure command and closes
 * the connection again. Reads load rows into a typed table the caller supplies. Writes take a
 * typed row whose fields clsDALBillingRateParameter turns into command parameters, and deletes
 * take only a key. A bool result reports whether rows were found or affected, while exceptions go
 * back to the caller. The Insert and Update overloads that take a connection and transaction run
 * inside work the caller has already opened and must finish.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	public class clsDALBillingRate {
		//Contains the methods for the BillingRate table.
		//Methods Include - SelectRow, SelectRows, DeleteRow, DeleteRows, InsertRow, UpdateRow


		#region SP Method Calls
			//Calls the stored procedure to select the row for that PK.
			public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateDataTable rdtBillingRate)
			{
				// This flag starts true and is only ever lowered. The connection-string lookup and
				// the zero-row check can set it false, but nothing sets it back, so a false from
				// either step reaches the return value.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				
				try
				{
					clsConnection objConnection = new clsConnection();

					// The connection string comes back through the ref argument. The bool result
					// is kept, but the query still runs with whatever string was returned.
					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					// Stored-procedure mode makes CommandText a procedure name, and the parameters
					// are sent by name rather than spliced into SQL text.
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spSelect1BillingRate";
					objCmd.CommandText = strSQLStatement;

					// The key is sent as @lngPK of type Int, and the name must match the
					// procedure's own parameter because binding is by name.
					objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

					objCmd.Connection = objConn;

					// ExecuteReader needs an open connection. It is opened only after the command
					// is fully built, so it is held just for the one call.
					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtBillingRate.Load(objCmd.ExecuteReader());

					// Rows.Count counts every row in the table, including rows the caller loaded
					// earlier. A non-empty table passed in therefore gives true even when the key
					// matches nothing, while an empty table with no match gives false.
					if(rdtBillingRate.Rows.Count == 0){
						bolRoutineSucceeded = false;
					}

					// Load has already read the reader to its end, so closing here loses no result
					// rows.
					objConn.Close();
				}
				catch(SqlException er) {
					// Both handlers rethrow, so a failure never shows up as a false return.
					// Callers must catch exceptions themselves and read false only as no rows or a
					// failed connection-string lookup.
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to select all the rows.
			public bool SelectRows(ref DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateDataTable rdtBillingRate)
			{
				// This follows the same flow as SelectRow but sends no parameter. For example,
				// five stored rates loaded into an empty table give true, and none give false.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";

				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spSelectAllBillingRate";
					objCmd.CommandText = strSQLStatement;
					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtBillingRate.Load(objCmd.ExecuteReader());

					if(rdtBillingRate.Rows.Count == 0){
						bolRoutineSucceeded = false;
					}

					objConn.Close();
				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to delete the row for that PK.
			public bool DeleteRow(int vintPK)
			{
				// intRowsAffected holds the count ExecuteNonQuery reports and is the only thing
				// that decides between true and false after the connection step.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				int intRowsAffected = 0;
				
				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spDelete1BillingRate";
					objCmd.CommandText = strSQLStatement;

					objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

					objCmd.Connection = objConn;
					objConn.Open();

					// Deleting one row gives 1 and true, and an unknown key gives 0 and false. A
					// result of -1, which SQL Server reports when row counting is switched off, is
					// not 0 and so also counts as true.
					intRowsAffected = objCmd.ExecuteNonQuery();

					if ( intRowsAffected == 0) {
						bolRoutineSucceeded = false;
					}

					objConn.Close();

				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to delete all the rows in the table.
			public bool DeleteRows()
			{
				// A false result here means nothing was deleted, not an error. Three rows removed
				// give 3 and true, and an already empty table gives 0 and false.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				int intRowsAffected = 0;
				
				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spDeleteAllBillingRate";
					objCmd.CommandText = strSQLStatement;
					objCmd.Connection = objConn;
					objConn.Open();

					intRowsAffected = objCmd.ExecuteNonQuery();

					if ( intRowsAffected == 0) {
						bolRoutineSucceeded = false;
					}
					
					objConn.Close();

				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to insert a row based on the dataset passed by value.
			public bool InsertRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted)
			{
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				// The parameter helper is created before the try block and is used once, to fill
				// the command from the row.
				clsDALBillingRateParameter objDALBillingRateParameter = new clsDALBillingRateParameter();

				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spInsertBillingRate";
					objCmd.CommandText = strSQLStatement;

					// SetParameter receives the command by ref and adds parameters taken from
					// vdrBillingRate, choosing them by the Insert operation. It must run before
					// execution because the command carries no other parameters.
					objDALBillingRateParameter.SetParameter(ref objCmd, vdrBillingRate, clsEnum.enmSQLOperation.Insert);

					objCmd.Connection = objConn;
					objConn.Open();

					// ExecuteScalar returns the first column of the first row the procedure
					// selects, cast to int and handed back as the new key. If the procedure
					// returns no row or a NULL, the cast throws, the exception is rethrown and
					// rintPKRowJustInserted keeps its old value.
					rintPKRowJustInserted = (int) objCmd.ExecuteScalar();

					objConn.Close();
				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				// InsertRow checks no row count, so it returns false only when the
				// connection-string lookup reported false.
				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to insert a row based on the dataset passed by value.
			public bool InsertRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
			{
				// No clsConnection is used here. The command borrows rcnn and rtrn, so the caller
				// must pass a connection already open with the transaction started on it, and
				// still owns commit, rollback and closing. Without a row count check this overload
				// returns true unless it throws.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				clsDALBillingRateParameter objDALBillingRateParameter = new clsDALBillingRateParameter();

				try
				{
					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spInsertBillingRate";
					objCmd.CommandText = strSQLStatement;

					objDALBillingRateParameter.SetParameter(ref objCmd, vdrBillingRate, clsEnum.enmSQLOperation.Insert);

					objCmd.Connection = rcnn;
					// SqlCommand must have its Transaction set when its connection holds a pending
					// local transaction, so these two assignments belong together.
					objCmd.Transaction = rtrn;

					rintPKRowJustInserted = (int) objCmd.ExecuteScalar();
				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to update a row based on the dataset passed by value.
			public bool UpdateRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate)
			{
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				int intRowsAffected = 0;
				clsDALBillingRateParameter objDALBillingRateParameter = new clsDALBillingRateParameter();

				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spUpdateBillingRate";
					objCmd.CommandText = strSQLStatement;

					// Update is passed instead of Insert so the helper builds the parameter set
					// for changing an existing row rather than adding one.
					objDALBillingRateParameter.SetParameter(ref objCmd, vdrBillingRate, clsEnum.enmSQLOperation.Update);

					objCmd.Connection = objConn;

					objConn.Open();

					intRowsAffected = objCmd.ExecuteNonQuery();

					// A count of 0 means the procedure changed nothing, for example when no stored
					// row matches the one passed in. That gives false without any exception.
					if ( intRowsAffected == 0) {
						bolRoutineSucceeded = false;
					}

					objConn.Close();

				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}

			//Calls the stored procedure to update a row based on the dataset passed by value.
			public bool UpdateRow(DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateRow vdrBillingRate, ref SqlConnection rcnn, ref SqlTransaction rtrn)
			{
				// This overload mirrors the transactional insert. It runs on the caller's open
				// connection and transaction and never opens or closes anything itself.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				int intRowsAffected = 0;
				clsDALBillingRateParameter objDALBillingRateParameter = new clsDALBillingRateParameter();

				try
				{
					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spUpdateBillingRate";
					objCmd.CommandText = strSQLStatement;

					objDALBillingRateParameter.SetParameter(ref objCmd, vdrBillingRate, clsEnum.enmSQLOperation.Update);

					objCmd.Connection = rcnn;
					objCmd.Transaction = rtrn;

					intRowsAffected = objCmd.ExecuteNonQuery();

					// A false result does not roll back rtrn. The caller decides whether to commit
					// after seeing that no row changed.
					if ( intRowsAffected == 0) {
						bolRoutineSucceeded = false;
					}

				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to select rows by FK from the BillingRate table based on the Customer table.
			public bool SelectByFKCustomer(int vintFK, ref DORVAVO.Datasets.Standard.dstBillingRate.tblBillingRateDataTable rdtBillingRate)
			{
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				
				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spSelectByFKForBillingRateByCustomer";
					objCmd.CommandText = strSQLStatement;

					// The customer key is sent as @lngFK, so every rate row tied to that customer
					// is loaded, not just one.
					objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtBillingRate.Load(objCmd.ExecuteReader());

					if(rdtBillingRate.Rows.Count == 0){
						bolRoutineSucceeded = false;
					}

					objConn.Close();
				}
				catch (SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch (Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to delete a row by FK from BillingRate table based on the Customer table.
			public bool DeleteByFKCustomer(int vintFK)
			{
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				int intRowsAffected = 0;
				
				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spDeleteByFKForBillingRateByCustomer";
					objCmd.CommandText = strSQLStatement;

					objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					objCmd.Connection = objConn;
					objConn.Open();
					
					// This can remove many rows in one call. A customer with four rates gives 4
					// and true, and one with none gives 0 and false.
					intRowsAffected = objCmd.ExecuteNonQuery();

					if ( intRowsAffected == 0) {
						bolRoutineSucceeded = false;
					}

					objConn.Close();
				}
				catch(SqlException er) {
					bolRoutineSucceeded = false;
					throw er;
				}
				catch(Exception er) {
					bolRoutineSucceeded = false;
					throw er;
				}

				return bolRoutineSucceeded;
			}
		#endregion
	}
}
