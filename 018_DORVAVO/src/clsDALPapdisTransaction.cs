/*
 * Applies the stored-procedure pattern to the PapdisTransaction table. Each method builds a
 * stored-procedure command and runs it, turning an empty table or a zero affected-row count into
 * false and rethrowing any exception. Methods that create their own connection from
 * clsConnection's string close it in a finally block once it is open, so a failed read or write
 * still releases it. The overloads that take a connection and a transaction work inside the
 * caller's transaction and never open, commit or close anything. Insert and update parameters come
 * from clsDALPapdisTransactionParameter.SetParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	public class clsDALPapdisTransaction
	{
		/// <summary>
		/// Loads the row keyed by vintPK through spSelect1PapdisTransaction. The result is false if
		/// the connection-string lookup returned false or if the table is empty afterwards.
		/// </summary>
		public bool SelectRow( int vintPK,  ref dstPapdisTransaction.tblPapdisTransactionDataTable rdtPapdisTransaction )
		{		
			bool blnSelectRowSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnSelectRowSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn             = new SqlConnection( strReturn );
				SqlCommand    cmd              = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spSelect1PapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngPK" , SqlDbType.Int ).Value = vintPK;
				cmd.Connection  = cnnn;

				// Open sits outside the inner try, so a failed Open throws before the finally is
				// entered and no Close is attempted on a connection that never opened.
				cnnn.Open();
				try
				{
				// The rows are appended to what the table already holds, so the emptiness check
				// below also counts earlier rows.
				rdtPapdisTransaction.Load( cmd.ExecuteReader() );
				
				if ( rdtPapdisTransaction.Rows.Count == 0 )
				{
					blnSelectRowSuccessful = false;
				}
				
				}
				finally
				{
					// Close also runs when an exception is thrown above, so the connection goes
					// back to the pool.
					cnnn.Close();
				}
			}
			catch ( SqlException sqlexp ) 
			{
				blnSelectRowSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnSelectRowSuccessful = false;
				throw exp;
			}
			
			return blnSelectRowSuccessful;
	        
		}
		
		/// <summary>
		/// Loads every row spSelectAllPapdisTransaction returns; an empty table afterwards gives
		/// false.
		/// </summary>
		public bool SelectRows( ref dstPapdisTransaction.tblPapdisTransactionDataTable rdtPapdisTransaction )
		{		
			bool blnSelectRowsSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnSelectRowsSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn             = new SqlConnection( strReturn );
				SqlCommand    cmd              = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spSelectAllPapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;
				cmd.Connection  = cnnn;

				cnnn.Open();
				try
				{
				rdtPapdisTransaction.Load( cmd.ExecuteReader() );

				if ( rdtPapdisTransaction.Rows.Count == 0 )
				{
					blnSelectRowsSuccessful = false;
				}				
				
				}
				finally
				{
					cnnn.Close();
				}

			}
			catch ( SqlException sqlexp ) 
			{
				blnSelectRowsSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnSelectRowsSuccessful = false;
				throw exp;
			}
			
			return blnSelectRowsSuccessful;
		}
		
		/// <summary>
		/// Deletes the row keyed by vintPK through spDelete1PapdisTransaction; when no row has that
		/// key, the count is 0 and the result is false.
		/// </summary>
		public bool DeleteRow( int vintPK)
		{		
			bool blnDeleteRowSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			int intRowsAffected         = 0;

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnDeleteRowSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spDelete1PapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngPK" , SqlDbType.Int ).Value = vintPK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				try
				{
				intRowsAffected = cmd.ExecuteNonQuery();

				// Only exactly 0 gives false; a negative count keeps the earlier value.
				if ( intRowsAffected == 0 )
				{
					blnDeleteRowSuccessful = false;
				}				
				
				}
				finally
				{
					cnnn.Close();
				}
			}
			catch ( SqlException sqlexp ) 
			{
				blnDeleteRowSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnDeleteRowSuccessful = false;
				throw exp;
			}
			
			return blnDeleteRowSuccessful;

		}
		
		/// <summary>
		/// Runs spDeleteAllPapdisTransaction; when there is nothing to delete, the result is false.
		/// </summary>
		public bool DeleteRows()
		{		
			bool blnDeleteRowsSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			int intRowsAffected         = 0;

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnDeleteRowsSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spDeleteAllPapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;
				cmd.Connection  = cnnn;

				cnnn.Open();
				try
				{
				intRowsAffected = cmd.ExecuteNonQuery();

				if ( intRowsAffected == 0 )
				{
					blnDeleteRowsSuccessful = false;
				}				
				
				}
				finally
				{
					cnnn.Close();
				}

			}
			catch ( SqlException sqlexp ) 
			{
				blnDeleteRowsSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnDeleteRowsSuccessful = false;
				throw exp;
			}
			
			return blnDeleteRowsSuccessful;
		}
	
	
		/// <summary>
		/// Inserts on a private connection and returns the procedure's scalar through
		/// rintPKRowJustInserted. The boolean result reflects only the connection-string lookup.
		/// </summary>
		public bool InsertRow( dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref int rintPKRowJustInserted )
		{		
			bool blnInsertRowSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			clsDALPapdisTransactionParameter clsDALPapdisTransactionParameterObject = new clsDALPapdisTransactionParameter();

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnInsertRowSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();

    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spInsertPapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;

				clsDALPapdisTransactionParameterObject.SetParameter( ref cmd, vdrPapdisTransaction, clsEnum.enmSQLOperation.Insert);
    			
				cmd.Connection  = cnnn;

				cnnn.Open();
				try
				{

				// The scalar must be a boxed int, because null or any other type makes the cast
				// throw. The finally below still closes the connection in that case.
				rintPKRowJustInserted = ( int ) cmd.ExecuteScalar();
				
				}
				finally
				{
					cnnn.Close();
				}
			}
			catch ( SqlException sqlexp ) 
			{
				blnInsertRowSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnInsertRowSuccessful = false;
				throw exp;
			}
			
			return blnInsertRowSuccessful;
		}
		
		/// <summary>
		/// Runs the insert inside the caller's transaction. rcnn must already be open and rtrn must
		/// belong to it, since the command is enlisted in rtrn below. The result is always true
		/// unless an exception is thrown.
		/// </summary>
		public bool InsertRow( dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{		
			bool blnInsertRowSuccessful = true;
			string strCallingProcedure  = "";
			clsDALPapdisTransactionParameter clsDALPapdisTransactionParameterObject = new clsDALPapdisTransactionParameter();

			try 
			{
				SqlCommand cmd = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spInsertPapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;

				clsDALPapdisTransactionParameterObject.SetParameter( ref cmd, vdrPapdisTransaction, clsEnum.enmSQLOperation.Insert);
    			

				cmd.Connection  = rcnn;
 				cmd.Transaction = rtrn;

				rintPKRowJustInserted = ( int ) cmd.ExecuteScalar();
				
 			}
			catch ( SqlException sqlexp ) 
			{
				blnInsertRowSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnInsertRowSuccessful = false;
				throw exp;
			}
			
			return blnInsertRowSuccessful;
		}
		
		
		/// <summary>
		/// Runs spUpdatePapdisTransaction with the Update parameter set on a private connection;
		/// the result is false when no row was affected.
		/// </summary>
		public bool UpdateRow( dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction)
		{		
			bool blnUpdateRowSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			int intRowsAffected         = 0;
			clsDALPapdisTransactionParameter clsDALPapdisTransactionParameterObject = new clsDALPapdisTransactionParameter();

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnUpdateRowSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spUpdatePapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;

				clsDALPapdisTransactionParameterObject.SetParameter( ref cmd, vdrPapdisTransaction, clsEnum.enmSQLOperation.Update);
    			
				cmd.Connection  = cnnn;

				cnnn.Open();
				try
				{
				intRowsAffected = cmd.ExecuteNonQuery();

				if ( intRowsAffected == 0 )
				{
					blnUpdateRowSuccessful = false;
				}				

				}
				finally
				{
					cnnn.Close();
				}
			}
			catch ( SqlException sqlexp ) 
			{
				blnUpdateRowSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnUpdateRowSuccessful = false;
				throw exp;
			}
			
			return blnUpdateRowSuccessful;
	        
		}
		
		/// <summary>
		/// Runs the transactional update. The connection stays open after the call, so the caller
		/// can run more commands in rtrn before committing or rolling back.
		/// </summary>
		public bool UpdateRow( dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{		
			bool blnUpdateRowSuccessful = true;
			string strCallingProcedure  = "";
			int intRowsAffected         = 0;
			clsDALPapdisTransactionParameter clsDALPapdisTransactionParameterObject = new clsDALPapdisTransactionParameter();

			try 
			{
				SqlCommand cmd = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spUpdatePapdisTransaction";
    			
    			cmd.CommandText = strCallingProcedure;

				clsDALPapdisTransactionParameterObject.SetParameter( ref cmd, vdrPapdisTransaction, clsEnum.enmSQLOperation.Update);
    			
				cmd.Connection  = rcnn;
 				cmd.Transaction = rtrn;

				intRowsAffected = cmd.ExecuteNonQuery();

				// Zero affected rows gives false, but the transaction stays usable; the caller
				// decides whether to roll back.
				if ( intRowsAffected == 0 )
				{
					blnUpdateRowSuccessful = false;
				}				

 			}
			catch ( SqlException sqlexp ) 
			{
				blnUpdateRowSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnUpdateRowSuccessful = false;
				throw exp;
			}
			
			return blnUpdateRowSuccessful;
	        
		}
	}
}
