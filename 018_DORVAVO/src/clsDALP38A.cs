/*
 * Runs one table's stored procedures: select by key, select all or select by a foreign key, delete
 * the same ways, and insert or update a typed row. Each method without connection arguments reads
 * a connection string from clsConnection, opens its own connection, runs one procedure and closes
 * it. The overloads that take a connection and a transaction run on those instead and leave
 * opening, committing and closing to the caller. Insert and update pass the row to
 * clsDALP38AParameter.SetParameter, which fills the command's parameters before it runs. Selects,
 * deletes and updates signal an empty result with false, and every catch rethrows to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	public class clsDALP38A
	{
		/// <summary>
		/// Loads the row whose key is vintPK through spSelect1P38A into the caller's table. The
		/// result starts as the connection-string lookup's return value and is set to false when
		/// the table is empty afterwards; it is never reset to true. So false means the lookup
		/// reported false or nothing was found.
		/// </summary>
		public bool SelectRow( int vintPK,  ref dstP38A.tblP38ADataTable rdtP38A )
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
    			
    			strCallingProcedure = "spSelect1P38A";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngPK" , SqlDbType.Int ).Value = vintPK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				// Load adds the reader's rows to whatever the table already holds, and the count
				// below covers both. Pass an empty table if false must mean that nothing was
				// found.
				rdtP38A.Load( cmd.ExecuteReader() );
				
				if ( rdtP38A.Rows.Count == 0 )
				{
					blnSelectRowSuccessful = false;
				}
				
				// Close runs only when nothing above has thrown; an exception goes straight to the
				// catch blocks.
				cnnn.Close();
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
		/// Works like SelectRow, but spSelectAllP38A takes no parameters, so it loads every row the
		/// procedure returns; an empty result gives false.
		/// </summary>
		public bool SelectRows( ref dstP38A.tblP38ADataTable rdtP38A )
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
    			
    			strCallingProcedure = "spSelectAllP38A";
    			
    			cmd.CommandText = strCallingProcedure;
				cmd.Connection  = cnnn;

				cnnn.Open();
				rdtP38A.Load( cmd.ExecuteReader() );

				if ( rdtP38A.Rows.Count == 0 )
				{
					blnSelectRowsSuccessful = false;
				}				
				
				cnnn.Close();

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
		/// Deletes through spDelete1P38A using the affected-row count from ExecuteNonQuery. A key
		/// that matches no row returns false rather than throwing.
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
    			
    			strCallingProcedure = "spDelete1P38A";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngPK" , SqlDbType.Int ).Value = vintPK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				// Only a count of exactly 0 gives false; any other count, including a negative
				// one, keeps the earlier value.
				if ( intRowsAffected == 0 )
				{
					blnDeleteRowSuccessful = false;
				}				
				
				cnnn.Close();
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
		/// Runs spDeleteAllP38A with no parameters; when there is nothing to delete, the count is 0
		/// and the result is false.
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
    			
    			strCallingProcedure = "spDeleteAllP38A";
    			
    			cmd.CommandText = strCallingProcedure;
				cmd.Connection  = cnnn;

				cnnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				if ( intRowsAffected == 0 )
				{
					blnDeleteRowsSuccessful = false;
				}				
				
				cnnn.Close();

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
		/// Inserts on a connection of its own and writes the value returned by the procedure into
		/// rintPKRowJustInserted. The result comes only from the connection-string lookup and does
		/// not depend on what the insert did.
		/// </summary>
		public bool InsertRow( dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted )
		{		
			bool blnInsertRowSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			clsDALP38AParameter clsDALP38AParameterObject = new clsDALP38AParameter();

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnInsertRowSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();

    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spInsertP38A";
    			
    			cmd.CommandText = strCallingProcedure;

				// The command has no parameters before this call; passing Insert tells the helper
				// which parameter set to build.
				clsDALP38AParameterObject.SetParameter( ref cmd, vdrP38A, clsEnum.enmSQLOperation.Insert);
    			
				cmd.Connection  = cnnn;

				cnnn.Open();

				// ExecuteScalar returns the first column of the first row the procedure produces.
				// That value must be a boxed int: the cast throws if no row comes back (null) or
				// if the value has another type, such as a decimal. On a throw,
				// rintPKRowJustInserted keeps its old value.
				rintPKRowJustInserted = ( int ) cmd.ExecuteScalar();
				
				cnnn.Close();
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
		/// Runs the same insert on the caller's connection and transaction, and nothing here opens,
		/// commits, rolls back or closes them. rcnn must already be open and rtrn must belong to
		/// it. The new row stays uncommitted until the caller commits. The result is always true
		/// unless an exception is thrown.
		/// </summary>
		public bool InsertRow( dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{		
			bool blnInsertRowSuccessful = true;
			string strCallingProcedure  = "";
			clsDALP38AParameter clsDALP38AParameterObject = new clsDALP38AParameter();

			try 
			{
				SqlCommand cmd = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spInsertP38A";
    			
    			cmd.CommandText = strCallingProcedure;

				clsDALP38AParameterObject.SetParameter( ref cmd, vdrP38A, clsEnum.enmSQLOperation.Insert);
    			

				cmd.Connection  = rcnn;
 				// SqlClient refuses to run a command on a connection that has a pending local
 				// transaction unless the command is enlisted in it, so this assignment is
 				// required.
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
		/// Sends the row through spUpdateP38A with the parameters SetParameter builds for Update,
		/// on a private connection. The result is false when no row was affected, and false also
		/// carries over from the connection-string lookup.
		/// </summary>
		public bool UpdateRow( dstP38A.tblP38ARow vdrP38A)
		{		
			bool blnUpdateRowSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			int intRowsAffected         = 0;
			clsDALP38AParameter clsDALP38AParameterObject = new clsDALP38AParameter();

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnUpdateRowSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spUpdateP38A";
    			
    			cmd.CommandText = strCallingProcedure;

				// Passing Update, not Insert, lets the helper include the key the procedure needs
				// to find the stored row.
				clsDALP38AParameterObject.SetParameter( ref cmd, vdrP38A, clsEnum.enmSQLOperation.Update);
    			
				cmd.Connection  = cnnn;

				cnnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				if ( intRowsAffected == 0 )
				{
					blnUpdateRowSuccessful = false;
				}				

				cnnn.Close();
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
		/// Does the transactional update on the caller's open connection. The result is false on
		/// zero affected rows, and any change is kept only if the caller later commits rtrn.
		/// </summary>
		public bool UpdateRow( dstP38A.tblP38ARow vdrP38A, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{		
			bool blnUpdateRowSuccessful = true;
			string strCallingProcedure  = "";
			int intRowsAffected         = 0;
			clsDALP38AParameter clsDALP38AParameterObject = new clsDALP38AParameter();

			try 
			{
				SqlCommand cmd = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spUpdateP38A";
    			
    			cmd.CommandText = strCallingProcedure;

				clsDALP38AParameterObject.SetParameter( ref cmd, vdrP38A, clsEnum.enmSQLOperation.Update);
    			
				cmd.Connection  = rcnn;
 				cmd.Transaction = rtrn;

				intRowsAffected = cmd.ExecuteNonQuery();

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

		public bool SelectByFKCompany( int vintFK,  ref dstP38A.tblP38ADataTable rdtP38A )
		{		
			bool blnSelectByFKCompanySuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnSelectByFKCompanySuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn             = new SqlConnection( strReturn );
				SqlCommand    cmd              = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spSelectByFKForP38AByCompany";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngFK" , SqlDbType.Int ).Value = vintFK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				rdtP38A.Load( cmd.ExecuteReader() );
				
				if ( rdtP38A.Rows.Count == 0 )
				{
					blnSelectByFKCompanySuccessful = false;
				}
				
				cnnn.Close();
			}
			catch ( SqlException sqlexp ) 
			{
				blnSelectByFKCompanySuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnSelectByFKCompanySuccessful = false;
				throw exp;
			}
			
			return blnSelectByFKCompanySuccessful;
	        
		}
		public bool SelectByFKP38ACorrelationID( int vintFK,  ref dstP38A.tblP38ADataTable rdtP38A )
		{		
			bool blnSelectByFKP38ACorrelationIDSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnSelectByFKP38ACorrelationIDSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn             = new SqlConnection( strReturn );
				SqlCommand    cmd              = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spSelectByFKForP38AByP38ACorrelationID";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngFK" , SqlDbType.Int ).Value = vintFK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				rdtP38A.Load( cmd.ExecuteReader() );
				
				if ( rdtP38A.Rows.Count == 0 )
				{
					blnSelectByFKP38ACorrelationIDSuccessful = false;
				}
				
				cnnn.Close();
			}
			catch ( SqlException sqlexp ) 
			{
				blnSelectByFKP38ACorrelationIDSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnSelectByFKP38ACorrelationIDSuccessful = false;
				throw exp;
			}
			
			return blnSelectByFKP38ACorrelationIDSuccessful;
	        
		}

		public bool DeleteByFKCompany( int vintFK)
		{		
			bool blnDeleteByFKCompanySuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			int intRowsAffected         = 0;

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnDeleteByFKCompanySuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spDeleteByFKForP38AByCompany";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngFK" , SqlDbType.Int ).Value = vintFK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				if ( intRowsAffected == 0 )
				{
					blnDeleteByFKCompanySuccessful = false;
				}				
				
				cnnn.Close();
			}
			catch ( SqlException sqlexp ) 
			{
				blnDeleteByFKCompanySuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnDeleteByFKCompanySuccessful = false;
				throw exp;
			}
			
			return blnDeleteByFKCompanySuccessful;

		}
		/// <summary>
		/// Like DeleteByFKCompany, but runs spDeleteByFKForP38AByP38ACorrelationID.
		/// </summary>
		public bool DeleteByFKP38ACorrelationID( int vintFK)
		{		
			bool blnDeleteByFKP38ACorrelationIDSuccessful = true;
			string strCallingProcedure  = "";
			string strReturn            = "";
			int intRowsAffected         = 0;

			try 
			{
 				clsConnection clsConnectionObject           = new clsConnection();
				blnDeleteByFKP38ACorrelationIDSuccessful = clsConnectionObject.GetConnectionString(ref strReturn);
			
				SqlConnection cnnn           = new SqlConnection( strReturn );
				SqlCommand    cmd            = new SqlCommand();
    			
    			cmd.CommandType = CommandType.StoredProcedure;
    			
    			strCallingProcedure = "spDeleteByFKForP38AByP38ACorrelationID";
    			
    			cmd.CommandText = strCallingProcedure;
    			cmd.Parameters.Add( "@lngFK" , SqlDbType.Int ).Value = vintFK;
				cmd.Connection  = cnnn;

				cnnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				if ( intRowsAffected == 0 )
				{
					blnDeleteByFKP38ACorrelationIDSuccessful = false;
				}				
				
				cnnn.Close();
			}
			catch ( SqlException sqlexp ) 
			{
				blnDeleteByFKP38ACorrelationIDSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnDeleteByFKP38ACorrelationIDSuccessful = false;
				throw exp;
			}
			
			return blnDeleteByFKP38ACorrelationIDSuccessful;

		}
		
	}
}
