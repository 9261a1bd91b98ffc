/*
 * Reads and changes the AccountBureau table only through named stored procedures, with every key
 * passed as a typed Int parameter. Each standalone method follows the same steps. It gets a
 * connection string from clsConnection, opens a fresh SqlConnection, runs one command, closes the
 * connection and returns a bool. Select methods load rows into a typed DataTable that the caller
 * supplies by ref. Insert and update build their parameters through
 * clsDALAccountBureauParameter.SetParameter with an operation flag. Their overloads run on the
 * caller's open connection inside the caller's transaction, and opening, committing and closing
 * are left to the caller. Every exception is rethrown to the caller, so a false result never
 * stands for an error.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Holds no fields. Every method creates its own connection or uses the one passed in, so a
	/// single instance can serve any number of calls, in any order.
	/// </summary>
	public class clsDALAccountBureau
	{
		/// <summary>
		/// The result starts as GetConnectionString's return value and afterwards can only be
		/// lowered to false. A false from that call therefore yields false even when rows load.
		/// Otherwise the result is true exactly when the table holds at least one row after
		/// loading.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				// If the connection string is unusable, the failure surfaces at the constructor or
				// at Open below. It is caught there and rethrown to the caller.
				blnRowFound = objConnection.GetConnectionString( ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelect1AccountBureau";
				objSqlCommand.CommandText = strSQL;
				// The key goes in as a typed parameter, not as SQL text. Any int, including 0 or a
				// negative value, is sent unchanged, and the procedure decides what matches.
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				// populate the data table with the single account bureau row
				rdtAccountBureau.Load(objSqlCommand.ExecuteReader());
				
				// DataTable.Load merges into whatever the caller's table already holds, and it
				// reads the reader to the end. Rows left from an earlier call are therefore
				// counted here too, so pass an empty table when the count must reflect only this
				// key.
				if(rdtAccountBureau.Rows.Count == 0)
				{
					// set the Not Found flag
					blnRowFound = false;
				}
				
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				// Both catch blocks rethrow the exception, so callers must handle SqlException and
				// other errors themselves. A returned false only ever means no rows, or a false
				// flag from GetConnectionString.
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		
		#region Get all the rows for the tblAccountBureau table
		/// <summary>
		/// Follows the same flow as SelectRow, but the procedure takes no parameters. Returns false
		/// when the table is still empty after loading, or when GetConnectionString gave false.
		/// </summary>
		public bool SelectRows(ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString( ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectAllAccountBureau";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				// populate the data table with all the account bureau rows
				rdtAccountBureau.Load(objSqlCommand.ExecuteReader());
				
				if(rdtAccountBureau.Rows.Count == 0)
				{
					// set the Not Found flag
					blnRowFound = false;
				}
				
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		#endregion
		
		#region Delete a single row from the tblAccountBureau table
		/// <summary>
		/// The result depends on the count from ExecuteNonQuery, not on any rows returned. An
		/// unknown key is reported as false rather than as an exception.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			int intRowsAffected = 0;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString(ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDelete1AccountBureau";
				objSqlCommand.CommandText = strSQL;
			    objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				// Only a count of exactly 0 gives false. Any other value keeps the result,
				// including the -1 that SQL Server reports when the procedure suppresses row
				// counts.
				if(intRowsAffected == 0)
				{
					blnRowFound = false;
				}
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		#endregion
		
		/// <summary>
		/// Runs spDeleteAllAccountBureau with no parameters and has no transaction overload. A run
		/// that affects 0 rows, for example on an already empty table, returns false.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			int intRowsAffected = 0;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString(ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteAllAccountBureau";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				if(intRowsAffected == 0)
				{
					blnRowFound = false;
				}
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		
		#region Insert a single row into the the tblAccountBureau table
		/// <summary>
		/// Performs no row-count check, so the return value is exactly what GetConnectionString
		/// gave. The new key comes back through rintPKRowJustInserted, not through the bool.
		/// </summary>
		public bool InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			
			// declare and instantiate DAL parameter class
			clsDALAccountBureauParameter objDALAccountBureauParameter = new clsDALAccountBureauParameter();
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString(ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertAccountBureau";
				objSqlCommand.CommandText = strSQL;
				// call the parameter class to set all the parameters for the insert stored procedure
				objDALAccountBureauParameter.SetParameter(ref objSqlCommand, vdrAccountBureau, clsEnum.enmSQLOperation.Insert);
				
				objSqlCommand.Connection = objSqlConnection;
				// ExecuteScalar below returns the first column of the first row, and the (int)
				// cast unboxes it. A null result, or a value of any type other than int, throws
				// before the assignment, leaving rintPKRowJustInserted as the caller passed it.
				// That exception is then rethrown by the general catch.
				objSqlConnection.Open();
				// perform the insert and obtain the primary key that was just inserted
			    rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		#endregion
		
		// overloading to supply a connection and transaction for when multiple calls to the database are within
		// the same transaction
		public bool InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// rcnn must already be open, and rtrn must have been begun on it. This method never
			// opens, commits, rolls back or closes anything, and it never reassigns the ref
			// arguments. It returns true whenever it returns normally.
			bool blnRowFound = true;
			string strSQL;
			// declare and instantiate DAL parameter class
			clsDALAccountBureauParameter objDALAccountBureauParameter = new clsDALAccountBureauParameter();
			
			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertAccountBureau";
				objSqlCommand.CommandText = strSQL;
				// call the parameter class to set all the parameters for the insert stored procedure
				objDALAccountBureauParameter.SetParameter(ref objSqlCommand, vdrAccountBureau, clsEnum.enmSQLOperation.Insert);
				
				objSqlCommand.Connection = rcnn;
				// Binding rtrn makes the insert part of the caller's transaction, so a later
				// rollback by the caller also undoes this row. SqlCommand throws if a pending
				// transaction on rcnn and this assignment do not match.
				objSqlCommand.Transaction = rtrn;
			    // The same unboxing rule applies here. A null or non-int scalar throws, leaving
			    // the output key as the caller passed it.
			    rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		
		#region Update a single row in the tblAccountBureau table
		/// <summary>
		/// Here the result combines two checks. A false from GetConnectionString starts the result
		/// at false, and an update that affects exactly 0 rows lowers it to false.
		/// </summary>
		public bool UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			int intRowsAffected = 0;
			// declare and instantiate the DAL parameter class
			clsDALAccountBureauParameter objDALAccountBureauParameter = new clsDALAccountBureauParameter();
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString( ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateAccountBureau";
				objSqlCommand.CommandText = strSQL;
				// call the parameter class to set all the parameters for the update stored procedure
				objDALAccountBureauParameter.SetParameter(ref objSqlCommand, vdrAccountBureau, clsEnum.enmSQLOperation.Update);
				
				objSqlCommand.Connection = objSqlConnection;
				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				if(intRowsAffected == 0)
				{
					// record not found - return false
					blnRowFound = false;
				}
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		#endregion
		
		// overloading to supply a connection and transaction for when multiple calls to the database are within
		// the same transaction
		public bool UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// No connection string is fetched here, so only a row count of exactly 0 makes the
			// result false. Errors still propagate, and the transaction stays open for the caller
			// to commit or roll back.
			bool blnRowFound = true;
			string strSQL;
			int intRowsAffected = 0;
			// declare and instantiate the DAL parameter class
			clsDALAccountBureauParameter objDALAccountBureauParameter = new clsDALAccountBureauParameter();
			
			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateAccountBureau";
				objSqlCommand.CommandText = strSQL;
				// call the parameter class to set all the parameters for the update stored procedure
				objDALAccountBureauParameter.SetParameter(ref objSqlCommand, vdrAccountBureau, clsEnum.enmSQLOperation.Update);
				
				// The command runs on rcnn as given. If rcnn is closed, ExecuteNonQuery throws,
				// and the exception is rethrown below.
				objSqlCommand.Connection = rcnn;
				objSqlCommand.Transaction = rtrn;
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				if(intRowsAffected == 0)
				{
					// record not found - return false
					blnRowFound = false;
				}
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		
		/// <summary>
		/// One key can load several rows. As in SelectRow, the count includes rows already in the
		/// caller's table, and false also follows from a false connection-string flag.
		/// </summary>
		public bool SelectByFKAccount(int vintFK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString( ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectByFKForAccountBureauByAccount";
				objSqlCommand.CommandText = strSQL;
				// Sent as @lngFK, unlike the single-row methods, which use @lngPK. A mismatch with
				// the procedure's parameter name fails at execution as a SqlException.
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				// populate the data table with the matching account bureau rows
				rdtAccountBureau.Load(objSqlCommand.ExecuteReader());
				
				if(rdtAccountBureau.Rows.Count == 0)
				{
					// set the Not Found flag
					blnRowFound = false;
				}
				
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		
		public bool SelectByFKBureau(int vintFK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString( ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectByFKForAccountBureauByBureau";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				// populate the data table with the matching account bureau rows
				rdtAccountBureau.Load(objSqlCommand.ExecuteReader());
				
				if(rdtAccountBureau.Rows.Count == 0)
				{
					// set the Not Found flag
					blnRowFound = false;
				}
				
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		/// <summary>
		/// May remove many rows for one key. A key with no matching rows returns false instead of
		/// throwing, and there is no overload that joins a caller's transaction.
		/// </summary>
		public bool DeleteByFKAccount(int vintFK)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			int intRowsAffected = 0;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString(ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteByFKForAccountBureauByAccount";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				// As in DeleteRow, only a count of exactly 0 lowers the result. A -1 from a
				// procedure that suppresses counts still returns true.
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				if(intRowsAffected == 0)
				{
					blnRowFound = false;
				}
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;
		}
		
		/// <summary>
		/// Follows the same steps as DeleteByFKAccount, but runs
		/// spDeleteByFKForAccountBureauByBureau. A false from GetConnectionString or a count of
		/// exactly 0 makes it return false.
		/// </summary>
		public bool DeleteByFKBureau(int vintFK)
		{
			bool blnRowFound = true;
			string strSQL;
			string strConnection = "" ;
			int intRowsAffected = 0;
			
			try
			{
				// retrieve the connection string
				clsConnection objConnection = new clsConnection();
				blnRowFound = objConnection.GetConnectionString(ref strConnection );
				
				SqlConnection objSqlConnection = new SqlConnection(strConnection);
				
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteByFKForAccountBureauByBureau";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				objSqlCommand.Connection = objSqlConnection;
				
				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				if(intRowsAffected == 0)
				{
					blnRowFound = false;
				}
				objSqlConnection.Close();
			}
			catch(SqlException objSQLException)
			{
				blnRowFound = false;
				throw objSQLException;
			}
			catch(Exception objException)
			{
				blnRowFound = false;
				throw objException;
			}
			
			return blnRowFound;	
		}
	}
}
