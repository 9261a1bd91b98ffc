/*
 * Wraps each stored procedure for company month records in a method that gets a connection string
 * from clsConnection, opens a private SqlConnection, runs one stored-procedure command and closes
 * it. Lookups by key, by company, by company and month number, and by company and date all load
 * into a typed table the caller passes by ref. Inserts and updates hand the typed row to
 * clsDALCompanyMonthParameter to build their parameters. Each method reports found or affected
 * rows as a bool and rethrows exceptions. Two overloads reuse the caller's open connection and
 * transaction, leaving commit, rollback and closing to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	public class clsDALCompanyMonth {
		//Contains the methods for the CompanyMonth table.
		//Methods Include - DeleteByFKCompany, DeleteRow, 
		//DeleteRows, InsertRow, SelectByFKCompany, SelectByFKCompanyMonthNumber, SelectLastByFKCompanyAndDate, 
		//SelectNextByFKCompanyAndDate, SelectRow, SelectRows, UpdateRow


		#region SP Method Calls
			//Calls the stored procedure to select the row for that PK.
			public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
			{
				// The result starts true and can only drop to false, either from the
				// connection-string lookup or from finding no rows. It is never raised again, so
				// either failure reaches the caller.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				
				try
				{
					clsConnection objConnection = new clsConnection();

					// The string is returned through the ref argument. The command still runs even
					// if this call reports false, and that false is then what the method returns.
					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spSelect1CompanyMonth";
					objCmd.CommandText = strSQLStatement;
					// Binding is by parameter name, so @lngPK must match the name
					// spSelect1CompanyMonth declares.
					objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtCompanyMonth.Load(objCmd.ExecuteReader());

					// The check counts all rows now in the table, including any the caller loaded
					// before. A table that was already filled therefore gives true even when this
					// key finds nothing.
					if(rdtCompanyMonth.Rows.Count == 0){
						bolRoutineSucceeded = false;
					}

					// The reader has been drained by Load before the connection is closed, so all
					// fetched rows are already in rdtCompanyMonth.
					objConn.Close();
				}
				catch(SqlException er) {
					// Both handlers set the flag and rethrow, so an exception never turns into a
					// false return. False only signals no rows or a failed connection-string
					// lookup.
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
			public bool SelectRows(ref DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
					strSQLStatement = "spSelectAllCompanyMonth";
					objCmd.CommandText = strSQLStatement;
					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtCompanyMonth.Load(objCmd.ExecuteReader());

					// With no filter the whole result is loaded. An empty table gives false, for
					// example when no company months exist yet.
					if(rdtCompanyMonth.Rows.Count == 0){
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
					strSQLStatement = "spDelete1CompanyMonth";
					objCmd.CommandText = strSQLStatement;

					objCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

					objCmd.Connection = objConn;
					objConn.Open();

					// ExecuteNonQuery returns the count of rows the procedure reports as changed.
					// 1 gives true, 0 for an unknown key gives false, and -1, reported when row
					// counting is off, also gives true because only 0 is tested.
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
					strSQLStatement = "spDeleteAllCompanyMonth";
					objCmd.CommandText = strSQLStatement;
					objCmd.Connection = objConn;
					objConn.Open();

					// Deleting twelve months returns 12 and true. Calling this on an empty table
					// returns 0 and false, which is not an error.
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
			public bool InsertRow(DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted)
			{
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				clsDALCompanyMonthParameter objDALCompanyMonthParameter = new clsDALCompanyMonthParameter();

				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spInsertCompanyMonth";
					objCmd.CommandText = strSQLStatement;

					// The helper fills objCmd's parameters from vdrCompanyMonth for an Insert. It
					// must run before ExecuteScalar because nothing else adds parameters to this
					// command.
					objDALCompanyMonthParameter.SetParameter(ref objCmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Insert);

					objCmd.Connection = objConn;
					objConn.Open();

					// The first column of the first result row becomes the new key through an int
					// cast. A missing row or NULL value makes the cast throw, and
					// rintPKRowJustInserted then keeps its previous value.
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

				// No row count is checked on insert, so false comes only from the
				// connection-string lookup.
				return bolRoutineSucceeded;
			}


			//Calls the stored procedure to insert a row based on the dataset passed by value.
			public bool InsertRow(DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
			{
				// This overload skips clsConnection entirely. rcnn must already be open and rtrn
				// must be a transaction begun on it, or execution fails. The caller keeps
				// ownership of both and commits, rolls back and closes them.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				clsDALCompanyMonthParameter objDALCompanyMonthParameter = new clsDALCompanyMonthParameter();

				try
				{
					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spInsertCompanyMonth";
					objCmd.CommandText = strSQLStatement;

					objDALCompanyMonthParameter.SetParameter(ref objCmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Insert);

					objCmd.Connection = rcnn;
					// SqlCommand requires its Transaction to be set when the connection has a
					// pending local transaction, so the command is bound to both objects.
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
			public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth)
			{
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				string strConnectionString = "";
				int intRowsAffected = 0;
				clsDALCompanyMonthParameter objDALCompanyMonthParameter = new clsDALCompanyMonthParameter();

				try
				{
					clsConnection objConnection = new clsConnection();

					bolRoutineSucceeded = objConnection.GetConnectionString(ref strConnectionString);

					SqlConnection objConn = new SqlConnection(strConnectionString);

					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spUpdateCompanyMonth";
					objCmd.CommandText = strSQLStatement;

					// Passing Update makes the helper build the parameter set for changing an
					// existing row rather than adding one.
					objDALCompanyMonthParameter.SetParameter(ref objCmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Update);

					objCmd.Connection = objConn;

					objConn.Open();

					intRowsAffected = objCmd.ExecuteNonQuery();

					// 0 rows means the procedure changed nothing, for example when no stored month
					// matches the row passed in. That returns false rather than throwing.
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
			public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, ref SqlConnection rcnn, ref SqlTransaction rtrn)
			{
				// This overload works inside the caller's transaction, never opens or closes the
				// connection, and returns false on zero affected rows.
				bool bolRoutineSucceeded = true;
				string strSQLStatement = "";
				int intRowsAffected = 0;
				clsDALCompanyMonthParameter objDALCompanyMonthParameter = new clsDALCompanyMonthParameter();

				try
				{
					SqlCommand objCmd = new SqlCommand();
					objCmd.CommandType = CommandType.StoredProcedure;
					strSQLStatement = "spUpdateCompanyMonth";
					objCmd.CommandText = strSQLStatement;

					objDALCompanyMonthParameter.SetParameter(ref objCmd, vdrCompanyMonth, clsEnum.enmSQLOperation.Update);

					objCmd.Connection = rcnn;
					objCmd.Transaction = rtrn;

					intRowsAffected = objCmd.ExecuteNonQuery();

					// A false result leaves rtrn untouched. The caller must decide whether to
					// commit or roll back after an update that matched nothing.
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


			//Calls the stored procedure to select rows by FK from the CompanyMonth table based on the Company table.
			public bool SelectByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
					strSQLStatement = "spSelectByFKForCompanyMonthByCompany";
					objCmd.CommandText = strSQLStatement;

					// The company key goes in as @lngFK, so every month row belonging to that
					// company is loaded in one call.
					objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtCompanyMonth.Load(objCmd.ExecuteReader());

					// A company with no months yields an empty result and false, given that the
					// caller passed an empty table.
					if(rdtCompanyMonth.Rows.Count == 0){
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


			//Calls the stored procedure to delete a row by FK from CompanyMonth table based on the Company table.
			public bool DeleteByFKCompany(int vintFK)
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
					strSQLStatement = "spDeleteByFKForCompanyMonthByCompany";
					objCmd.CommandText = strSQLStatement;

					// All month rows for the company can go at once. Six matching rows give 6 and
					// true, and none give 0 and false.
					objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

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


			//Calls the stored procedure to select rows by FK from the CompanyMonth table based on the Company table.
			public bool SelectByFKCompanyMonthNumber(int vintFK, int lngMonthNumber, ref DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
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
					strSQLStatement = "spxSelectByFKForCompanyMonthByCompanyMonthNumber";
					objCmd.CommandText = strSQLStatement;

					// Two filters are sent: the company key as @lngFK and the month number as
					// @lngMonthNumber. Both names must match the procedure.
					objCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
					objCmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = lngMonthNumber;


					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtCompanyMonth.Load(objCmd.ExecuteReader());

					// False here means no month with that number was found for that company, given
					// that an empty table was passed in.
					if(rdtCompanyMonth.Rows.Count == 0){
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

			//
			// Description: lookup the company month row of the company month associated with the date
			//  given in the paramenters. 
			//
			public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDueDate, ref DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
			{
				// This follows the usual select flow, but the filter is a company key plus a date.
				// Which month row comes back is decided entirely by the procedure.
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
					strSQLStatement = "spxSelectNextCompanyMonthByDate";
					objCmd.CommandText = strSQLStatement;

                    // The date is sent as SQL datetime. Values below that type's minimum, such as
                    // DateTime.MinValue, fail with an overflow exception that is rethrown to the
                    // caller.
                    objCmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDueDate;
					// These procedures use @intFKCompany rather than the @lngFK name used by the
					// other company lookups. Because binding is by name, the order of these two
					// Add calls does not matter.
					objCmd.Parameters.Add("@intFKCompany", SqlDbType.Int).Value = vintFKCompany;

					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtCompanyMonth.Load(objCmd.ExecuteReader());

					// If no month qualifies for the company and date, the table stays as passed
					// in, and an empty table gives false.
					if(rdtCompanyMonth.Rows.Count == 0){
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

			//
			// Description: lookup the company month row of the company month associated with the date
			//  given in the paramenters. 
			//
			public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDueDate, ref DORVAVO.Datasets.Standard.dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
			{
				// This differs from SelectNextByFKCompanyAndDate only in the procedure it names.
				// Parameters, loading and the result rule are the same.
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
					strSQLStatement = "spxSelectLastCompanyMonthByDate";
					objCmd.CommandText = strSQLStatement;

					// Same date range rule as the next-month lookup: the DateTime must fit SQL
					// datetime or execution throws.
					objCmd.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDueDate;
					objCmd.Parameters.Add("@intFKCompany", SqlDbType.Int).Value = vintFKCompany;

					objCmd.Connection = objConn;

					objConn.Open();

					//Load the dataset passed by ref with the result
					rdtCompanyMonth.Load(objCmd.ExecuteReader());

					// Zero rows, with an empty table passed in, means the procedure found no month
					// for this company and date. That gives false and not an exception.
					if(rdtCompanyMonth.Rows.Count == 0){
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
		#endregion

	}
}
