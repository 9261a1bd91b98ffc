/*
 * Reads, inserts, updates and deletes rows of the EYU table through stored procedures, with one
 * public method per procedure. Methods that take no connection get the connection string from
 * clsConnection, open their own SqlConnection, run one command and close it. The InsertRow and
 * UpdateRow overloads that take a connection and transaction run on the caller's connection and
 * transaction instead, so several writes can commit or roll back together. Row values for inserts
 * and updates are bound by clsDALEYUParameter.SetParameter, while key-based calls bind a single
 * Int parameter. Errors are rethrown to the caller, and a false result means an empty read, zero
 * affected rows or a false connection-string lookup.
 */
using System;
using System.Data.SqlClient;
using System.Data;


namespace DORVAVO
{
	/// <summary>
	/// Has no fields, so an instance keeps no state between calls and each method call stands on
	/// its own.
	/// </summary>
	public class clsDALEYU
	{
		//******************************************************************************
		//SelectRow
		//******************************************************************************
		public bool SelectRow(int vintPK, ref Datasets.Standard.dstEYU.tblEYUDataTable rdtEYU)
		{
			// Ends true only if the connection-string lookup returns true and the table holds at
			// least one row afterwards.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			try
			{
				clsConnection objConnection = new clsConnection();
				// The lookup's result becomes the return value, and nothing later sets the flag
				// back to true, so a false here is returned even when the query succeeds.
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spSelect1EYU";
				cmdExpress.CommandText = strCommandText;
				// The key goes out as the Int parameter @lngPK, so the procedure must declare that
				// name; for example, vintPK 42 passes 42 to spSelect1EYU.
				cmdExpress.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// DataTable.Load adds the reader's rows to whatever the table already holds rather
				// than replacing them, so the caller's table is filled in place and the ref is
				// never reassigned.
				rdtEYU.Load(cmdExpress.ExecuteReader());
				// The count covers every row in the table, so a table passed in already holding
				// rows still gives true when the procedure returns none.
				if (rdtEYU.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				// Reached only on the normal path, after the rows are loaded.
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				// SQL errors go to the caller as exceptions rather than becoming a false result.
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				// Any other failure, such as a bad connection string or a failure to open the
				// connection, also propagates to the caller.
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//SelectRows
		//******************************************************************************
		public bool SelectRows(ref Datasets.Standard.dstEYU.tblEYUDataTable rdtEYU)
		{
			// Same flow as SelectRow but with no parameter, so whatever spSelectAllEYU returns is
			// appended to rdtEYU.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spSelectAllEYU";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// An empty result on an empty table gives false, which callers cannot tell apart
				// from a false connection-string lookup.
				rdtEYU.Load(cmdExpress.ExecuteReader());
				if (rdtEYU.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//DeleteRow
		//******************************************************************************
		public bool DeleteRow(int vintPK)
		{
			// Ends true only if the lookup returns true and the procedure reports a nonzero
			// affected-row count.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			int numRowsAffected = 0;
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spDelete1EYU";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// ExecuteNonQuery returns the count the procedure reports. A count of 0 gives
				// false, while a procedure that turns row counts off yields -1, which this test
				// treats as success.
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//DeleteRows
		//******************************************************************************
		public bool DeleteRows()
		{
			// Takes no key, so spDeleteAllEYU decides what is removed; a table that is already
			// empty gives 0 affected rows and therefore false.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			int numRowsAffected = 0;
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spDeleteAllEYU";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//InsertRow
		//******************************************************************************
		public bool InsertRow(Datasets.Standard.dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted)
		{
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			// Builds the procedure parameters from the row's columns and serves only this call.
			clsDALEYUParameter objParm = new clsDALEYUParameter();
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spInsertEYU";
				cmdExpress.CommandText = strCommandText;
				// The command is passed by reference together with the row and the Insert
				// operation, and must carry its parameters before it runs.
				objParm.SetParameter(ref cmdExpress, vdrEYU, clsEnum.enmSQLOperation.Insert);
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// ExecuteScalar returns the first column of the first row the procedure produces.
				// That value must be a boxed int, because a null or a value of another numeric
				// type makes the cast throw and the caller gets an exception instead of a key.
				rintPKRowJustInserted = (int)cmdExpress.ExecuteScalar();
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			// There is no row-count check here, so once the insert returns a key the result
			// depends only on the connection-string lookup.
			return blnSuccessful;
		}

		//******************************************************************************
		//InsertRow
		//******************************************************************************
		public bool InsertRow(Datasets.Standard.dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Does no connection work of its own. The caller must pass an open connection and the
			// transaction begun on it, and remains responsible for committing, rolling back and
			// closing.
			bool blnSuccessful = true;
			string strCommandText = "";
			clsDALEYUParameter objParm = new clsDALEYUParameter();
			try
			{
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spInsertEYU";
				cmdExpress.CommandText = strCommandText;
				objParm.SetParameter(ref cmdExpress, vdrEYU, clsEnum.enmSQLOperation.Insert);
				cmdExpress.Connection = rcnn;
				// SqlCommand needs its Transaction set when its connection has a pending local
				// transaction; without this line, execution throws.
				cmdExpress.Transaction = rtrn;
				// The same int rule as the standalone insert applies, and the key stays valid only
				// if the caller later commits rtrn.
				rintPKRowJustInserted = (int)cmdExpress.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			// True unless an exception is thrown, because neither a lookup nor a row count can
			// lower the flag here.
			return blnSuccessful;
		}

		//******************************************************************************
		//UpdateRow
		//******************************************************************************
		public bool UpdateRow(Datasets.Standard.dstEYU.tblEYURow vdrEYU)
		{
			// Ends true only if the lookup returns true and at least one row is reported as
			// affected.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			int numRowsAffected = 0;
			clsDALEYUParameter objParm = new clsDALEYUParameter();
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spUpdateEYU";
				cmdExpress.CommandText = strCommandText;
				// Binds the row's values with the Update operation instead of Insert before the
				// command runs.
				objParm.SetParameter(ref cmdExpress, vdrEYU, clsEnum.enmSQLOperation.Update);
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// Zero affected rows gives false, as in DeleteRow, and a -1 from a procedure that
				// turns row counts off counts as success.
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//UpdateRow
		//******************************************************************************
		public bool UpdateRow(Datasets.Standard.dstEYU.tblEYURow vdrEYU, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// The flag starts true and falls only on zero affected rows, because this overload
			// consults no connection string.
			bool blnSuccessful = true;
			string strCommandText = "";
			int numRowsAffected = 0;
			clsDALEYUParameter objParm = new clsDALEYUParameter();
			try
			{
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spUpdateEYU";
				cmdExpress.CommandText = strCommandText;
				objParm.SetParameter(ref cmdExpress, vdrEYU, clsEnum.enmSQLOperation.Update);
				cmdExpress.Connection = rcnn;
				// Enlists the command in the caller's transaction, so the update is undone if the
				// caller rolls back.
				cmdExpress.Transaction = rtrn;
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//SelectByFKEmployee
		//******************************************************************************
		public bool SelectByFKEmployee(int vintFK, ref Datasets.Standard.dstEYU.tblEYUDataTable rdtEYU)
		{
			// Same flow as SelectRow, but it filters by a foreign key instead of the primary key.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spSelectByFKForEYUByEmployee";
				cmdExpress.CommandText = strCommandText;
				// The foreign key goes out as @lngFK rather than @lngPK; for example, vintFK 7
				// passes 7 to spSelectByFKForEYUByEmployee and every returned row is appended to
				// rdtEYU.
				cmdExpress.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				rdtEYU.Load(cmdExpress.ExecuteReader());
				// A table that already held rows gives true even when no row matches vintFK.
				if (rdtEYU.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//SelectByFKLUTaxYear
		//******************************************************************************
		public bool SelectByFKLUTaxYear(int vintFK, ref Datasets.Standard.dstEYU.tblEYUDataTable rdtEYU)
		{
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				// Only the procedure name differs from SelectByFKEmployee; the parameter name and
				// type are the same.
				strCommandText = "spSelectByFKForEYUByLUTaxYear";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				rdtEYU.Load(cmdExpress.ExecuteReader());
				if (rdtEYU.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//SelectByFKRTILog
		//******************************************************************************
		public bool SelectByFKRTILog(int vintFK, ref Datasets.Standard.dstEYU.tblEYUDataTable rdtEYU)
		{
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				// Only the procedure name differs from SelectByFKEmployee; vintFK is sent as
				// @lngFK.
				strCommandText = "spSelectByFKForEYUByRTILog";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				rdtEYU.Load(cmdExpress.ExecuteReader());
				if (rdtEYU.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//DeleteByFKEmployee
		//******************************************************************************
		public bool DeleteByFKEmployee(int vintFK)
		{
			// Ends true only if the lookup returns true and the procedure reports a nonzero count.
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			int numRowsAffected = 0;
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				strCommandText = "spDeleteByFKForEYUByEmployee";
				cmdExpress.CommandText = strCommandText;
				// Binds the employee foreign key under the same @lngFK name that the select
				// methods use.
				cmdExpress.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// Zero rows matching vintFK give false, so a repeat call after a successful delete
				// returns false.
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//DeleteByFKLUTaxYear
		//******************************************************************************
		public bool DeleteByFKLUTaxYear(int vintFK)
		{
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			int numRowsAffected = 0;
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				// Only the procedure name differs from DeleteByFKEmployee.
				strCommandText = "spDeleteByFKForEYUByLUTaxYear";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// The result follows the same count rule: 0 gives false, and any other value, -1
				// included, leaves the flag as the lookup set it.
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}

		//******************************************************************************
		//DeleteByFKRTILog
		//******************************************************************************
		public bool DeleteByFKRTILog(int vintFK)
		{
			bool blnSuccessful = true;
			string strCommandText = "";
			string strConn = "";
			int numRowsAffected = 0;
			try
			{
				clsConnection objConnection = new clsConnection();
				blnSuccessful = objConnection.GetConnectionString(ref strConn);
				SqlConnection cnnExpress = new SqlConnection(strConn);
				SqlCommand cmdExpress = new SqlCommand();
				cmdExpress.CommandType = CommandType.StoredProcedure;
				// Only the procedure name differs from DeleteByFKEmployee.
				strCommandText = "spDeleteByFKForEYUByRTILog";
				cmdExpress.CommandText = strCommandText;
				cmdExpress.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdExpress.Connection = cnnExpress;
				cnnExpress.Open();
				// Zero affected rows give false; errors from the procedure reach the caller
				// through the catches below.
				numRowsAffected = cmdExpress.ExecuteNonQuery();
				if (numRowsAffected == 0)
				{
					blnSuccessful = false;
				}
				cnnExpress.Close();
			}
			catch (System.Data.SqlClient.SqlException SQLexc)
			{
				blnSuccessful = false;
				throw SQLexc;
			}
			catch (Exception exc)
			{
				blnSuccessful = false;
				throw exc;
			}
			return blnSuccessful;
		}
	}
}
