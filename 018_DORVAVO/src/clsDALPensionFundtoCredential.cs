using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
	/// <summary>
	/// This class is the Data Abstract Layer for PensionFundtoCredential
	/// </summary>
	public class clsDALPensionFundtoCredential
	{ 
		/// <summary>
		/// This method is to select one record from the database using select by pk using stored procedure.
		/// It has one paramter which will return a corresponding data row
		/// </summary>
		/// <param name="vintPK">This parameter is to get corresponding data row based on the given pk</param>
		/// <param name="rdtPensionFundtoCredential">This parameter is to return the selected data row</param>
		/// <returns>A bool type which indicate if the process success or not</returns>
		public bool SelectRow(int vintPK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{
			// Starts as true, but the connection-string call on the next lines overwrites it, and
			// its result is never checked, so a failed lookup still goes on to open a connection.
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelect1PensionFundtoCredential";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				
				cnn.Open(); 
				// Load merges the rows into the caller's table rather than replacing it, so rows
				// already in that table stay there; the row-count check below then counts them as
				// well.
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				// A missing key is reported as false rather than as an exception, so callers must
				// check the return value to tell "not found" from "found".
				if(rdtPensionFundtoCredential.Rows.Count==0)
				{
					isSuccess=false;
				}
				// Close is only reached on success; if Open, ExecuteReader or Load throws, control
				// jumps past this line and the connection is left for the pool or finalizer to
				// clean up.
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				// Both catch blocks set the flag and then rethrow, so the flag is never returned
				// on failure; the caller sees the exception, not false.
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}
		
		/// <summary>
		/// This method is to select all records from the database using select all
		/// </summary>
		/// <param name="rdtPensionFundtoCredential">This parameter is to return the data table</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool SelectRows(ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectAllPensionFundtoCredential";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				
				cnn.Open();
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				// An empty table gives false here, so an empty result and a failed read look the
				// same to a caller that only checks the return value.
				if(rdtPensionFundtoCredential.Rows.Count==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}
		
		/// <summary>
		/// This method is to delete one record from the database using delete by pk
		/// </summary>
		/// <param name="vintPK">This parameter is to get corresponding data from the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool DeleteRow(int vintPK)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			int intCount = 0;
			
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn= new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
					
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDelete1PensionFundtoCredential";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;

				cnn.Open();
				// ExecuteNonQuery returns the affected-row count reported by the stored procedure;
				// if it sets NOCOUNT on, the count comes back as -1, not 0, and success is still
				// reported.
				intCount=cmd.ExecuteNonQuery();
				// Zero rows affected means no row had that key; this is returned as false, not
				// raised as an error.
				if(intCount==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;	
		}
		
		/// <summary>
		/// This method is to delete all records from the database using delete all
		/// </summary>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool DeleteRows()
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			int intCount =0;
			
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				
				SqlConnection cnn= new System.Data.SqlClient.SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDeleteAllPensionFundtoCredential";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;

				cnn.Open();
				// Deleting from an already empty table affects zero rows and so returns false,
				// even though nothing went wrong.
				intCount=cmd.ExecuteNonQuery();
				if(intCount==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;	
		}
		
		/// <summary>
		/// This method is to insert a row using insert
		/// </summary>
		/// <param name="vdrPensionFundtoCredential">This parameter is to get all the data needed to insert into the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			clsDALPensionFundtoCredentialParameter oclsDALPensionFundtoCredentialParameter = new clsDALPensionFundtoCredentialParameter();
			
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnn= new System.Data.SqlClient.SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spInsertPensionFundtoCredential";
				cmd.CommandText = strSQL;
				oclsDALPensionFundtoCredentialParameter.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				
				cnn.Open();
				// The stored procedure must return the new key as the first column of the first
				// row. A NULL or non-int value makes this cast throw, and then the ref argument
				// keeps its old value.
				rintPKRowJustInserted=(int)cmd.ExecuteScalar();
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			// When no exception is raised, the result depends only on the connection-string
			// lookup, not on whether a row was written.
			return isSuccess;
		}
		/// <summary>
		/// This method is to insert a row using insert
		/// </summary>
		/// <param name="vdrPensionFundtoCredential">This parameter is to get all the data needed to insert into the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool isSuccess = true;
			string strSQL = "";
			clsDALPensionFundtoCredentialParameter oclsDALPensionFundtoCredentialParameter = new clsDALPensionFundtoCredentialParameter();
			
			try
			{
                // This overload neither opens nor closes the connection. The caller must pass an
                // open connection and its transaction and decide whether to commit or roll back.
                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spInsertPensionFundtoCredential";
				cmd.CommandText = strSQL;
				oclsDALPensionFundtoCredentialParameter.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient rejects a command on a connection that has a pending transaction
				// unless the command is enlisted in it, so this assignment is needed.
				cmd.Transaction = rtrn;
				
				// The new key is only final once the caller commits; after a rollback it refers to
				// nothing.
				rintPKRowJustInserted=(int)cmd.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}

		/// <summary>
		/// This method is to update a row in the database using update
		/// </summary>
		/// <param name="vdrPensionFundtoCredential">This parameter is to get all the data needed to update a row in the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			int intCount = 0;
			clsDALPensionFundtoCredentialParameter oclsDALPensionFundtoCredentialParameter = new clsDALPensionFundtoCredentialParameter();
			
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
		
				SqlConnection cnn= new System.Data.SqlClient.SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spUpdatePensionFundtoCredential";
				cmd.CommandText = strSQL;
				// The Update operation makes the parameter helper add the key parameter, so the
				// row passed in must have its key set.
				oclsDALPensionFundtoCredentialParameter.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;

				cnn.Open();
				// Zero affected rows means no row matched the key; this comes back as false with
				// no exception.
				intCount=cmd.ExecuteNonQuery();
				if(intCount==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}
		
		/// <summary>
		/// This method is to update a row in the database using update
		/// </summary>
		/// <param name="vdrPensionFundtoCredential">This parameter is to get all the data needed to update a row in the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool isSuccess = true;
			string strSQL = "";
			int intCount = 0;
			clsDALPensionFundtoCredentialParameter oclsDALPensionFundtoCredentialParameter = new clsDALPensionFundtoCredentialParameter();
			
			try
			{
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spUpdatePensionFundtoCredential";
				cmd.CommandText = strSQL;
				oclsDALPensionFundtoCredentialParameter.SetParameter(ref cmd, vdrPensionFundtoCredential, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction=rtrn;

				// Runs inside the caller's transaction, so the update is not final until the
				// caller commits.
				intCount=cmd.ExecuteNonQuery();
				if(intCount==0)
				{
					isSuccess=false;
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}
		
		/// <summary>
		/// This method is to select all records from the database using selectbyfk
		/// </summary>
		/// <param name="rdtPensionFundtoCredential">This parameter is to return the data table</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool SelectByFKPensionFund(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectByFKForPensionFundtoCredentialByPensionFund";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				
				cnn.Open();
				// Loads every link row for the given pension fund key; no match gives false rather
				// than an error.
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				if(rdtPensionFundtoCredential.Rows.Count==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}
		
		/// <summary>
		/// This method is to select all records from the database using selectbyfk
		/// </summary>
		/// <param name="rdtPensionFundtoCredential">This parameter is to return the data table</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool SelectByFKCredential(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectByFKForPensionFundtoCredentialByCredential";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				
				cnn.Open();
				// Loads every link row for the given credential key; no match gives false rather
				// than an error.
				rdtPensionFundtoCredential.Load(cmd.ExecuteReader());
				if(rdtPensionFundtoCredential.Rows.Count==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;
		}
		
		/// <summary>
		/// This method is to delete row using deletebyfk
		/// </summary>
		/// <param name="vintFK">This parameter is to get corresponding data from the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool DeleteByFKPensionFund(int vintFK)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			int intCount = 0;
			
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn= new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDeleteByFKForPensionFundtoCredentialByPensionFund";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;

				cnn.Open();
				// Removes every link for the pension fund at once; if there were none, this
				// returns false.
				intCount=cmd.ExecuteNonQuery();
				if(intCount==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;	
		}
		
		/// <summary>
		/// This method is to delete row using deletebyfk
		/// </summary>
		/// <param name="vintFK">This parameter is to get corresponding data from the database</param>
		/// <returns>A bool type which indicates if the process success or not</returns>
		public bool DeleteByFKCredential(int vintFK)
		{
			bool isSuccess = true;
			string strSQL = "";
			string strConnectionString = "";
			int intCount = 0;
			
			try
			{
				clsConnection oClsConnection = new clsConnection ();
				isSuccess = oClsConnection.GetConnectionString(ref strConnectionString);
				SqlConnection cnn= new SqlConnection(strConnectionString);
				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDeleteByFKForPensionFundtoCredentialByCredential";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;

				cnn.Open();
				// Removes every link for the credential at once; if there were none, this returns
				// false.
				intCount=cmd.ExecuteNonQuery();
				if(intCount==0)
				{
					isSuccess=false;
				}
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				isSuccess=false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				isSuccess=false;
				throw ex;
			}
			return isSuccess;	
		}
	}
}
