/*
 * Reads and writes FBI registration rows by calling named stored procedures: by key, all rows, or
 * by a contact or sender foreign key, for both selection and deletion. Stand-alone methods get a
 * connection string from clsConnection, open their own SqlConnection, run one command and close
 * it. The insert and update overloads that accept a connection and transaction run on the caller's
 * open connection and leave commit and close to the caller. Column values for inserts and updates
 * come from clsDALFBIRegistrationParameter. Select, delete and update methods return false when
 * nothing was loaded or affected, and every exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard; 

namespace DORVAVO
{		
	/// <summary>
	/// The DataObject attribute lets design-time data-binding tools such as ObjectDataSource offer
	/// this class as a data source.
	/// </summary>
	[System.ComponentModel.DataObjectAttribute()]
	public class clsDALFBIRegistration
	{
		#region SELECT - Data Table

		// LOOKUP, SELECT 1 ROW BY PK

		public bool SelectRow( int vintPK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration ) 
		{
			// Starts true, then takes the connection-string lookup's result; it ends false if that
			// lookup fails or if the table is empty after the load.
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);

				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spSelect1FBIRegistration";

				cmd.CommandText = strStoredProcedure;

				// The key is sent as the Int parameter @lngPK; a key with no row is not an error
				// and just leaves the result false.
				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;

				cnn.Open();

				// DataTable.Load merges the first result set into any rows the caller's table
				// already holds.
				rdtFBIRegistration.Load( cmd.ExecuteReader() );

				// Example: a table passed in with 1 row and a key that matches nothing still
				// counts 1 row, so the result is true.
				if( ( rdtFBIRegistration.Rows.Count == 0 ) )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
				
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				// A SqlException is rethrown with its original stack; the caller never sees a
				// false return for it.
				blnSuccess = false;
			
				// EXPLICIT TRAP
		
				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        // Every other exception, including a failure to open the connection, is rethrown
  		        // the same way.
  		        blnSuccess = false;
				
				// IMPLICIT TRAP
		
				throw;
		    }
			
			return blnSuccess;
		}

		// LOOKUP, SELECT ALL ROWS

		public bool SelectRows( ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				// No parameters are sent, so the table receives every row the procedure returns.
				strStoredProcedure = "spSelectAllFBIRegistration";

				cmd.CommandText = strStoredProcedure;
								
				cmd.Connection = cnn;

				cnn.Open();

				rdtFBIRegistration.Load( cmd.ExecuteReader() );

				// An empty table is reported as false even though nothing failed.
				if( ( rdtFBIRegistration.Rows.Count == 0 ) )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		#endregion

		#region DELETE - Stored Procedure
		
		// DELETE, DELETE 1 ROW BY PK

		public bool DeleteRow( int vintPK ) 
		{
			bool    blnSuccess = true;
			string  strStoredProcedure = "";
			string  strConnectionString = "";
			int		intNoOfRowsEffected = 0;
		
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spDelete1FBIRegistration";

				cmd.CommandText = strStoredProcedure;

				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;

				cnn.Open();
				
				// ExecuteNonQuery gives the rows affected, or -1 if the procedure sets NOCOUNT ON,
				// and -1 counts as success here.
				intNoOfRowsEffected = cmd.ExecuteNonQuery();

				// Example: a key that was already deleted affects 0 rows and returns false with no
				// exception.
				if( intNoOfRowsEffected == 0 )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP
		
				throw;
		    }
			
			return blnSuccess;
		}

		// DELETE, DELETE ALL ROWS

		public bool DeleteRows() 
		{
			bool    blnSuccess = true;
			string  strStoredProcedure = "";
			string  strConnectionString = "";
			int		intNoOfRowsEffected = 0;
		
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spDeleteAllFBIRegistration";

				cmd.CommandText = strStoredProcedure;
				
				cmd.Connection = cnn;

				cnn.Open();
				
				intNoOfRowsEffected = cmd.ExecuteNonQuery();

				// Run against an empty table, this affects 0 rows and returns false.
				if( intNoOfRowsEffected == 0 )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP
		
				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		#endregion

		#region INSERT - Stored Procedure

		// INSERT, DATA ROW AS METHOD ARGUMENT (ID PK PASSED BACK IN RINT PARAMETER)
		
		public bool InsertRow( dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			clsDALFBIRegistrationParameter objClsFBIRegistrationParameter = new clsDALFBIRegistrationParameter();
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				// The lookup's bool is all that decides the result on this path; the insert's row
				// count is not checked.
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spInsertFBIRegistration";

				cmd.CommandText = strStoredProcedure;

				// Insert makes the parameter helper omit @lngPK, so the new key is taken from the
				// procedure's result, not from the row.
				objClsFBIRegistrationParameter.SetParameter( ref cmd, vdrFBIRegistration, DORVAVO.clsEnum.enmSQLOperation.Insert );

				cmd.Connection = cnn;
				
				cnn.Open();
				
				// The unboxing cast needs the first column of the first row returned by
				// ExecuteScalar to be a boxed int; null, DBNull or another numeric type such as
				// decimal throws.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();

				cnn.Close();				
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		// INSERT, DATA ROW AS METHOD ARGUMENT (ID PK PASSED BACK IN RINT PARAMETER)
		
		public bool InsertRow( dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn ) 
		{
			// This overload does no lookup, so it returns true whenever the insert does not throw.
			bool blnSuccess = true;
			string strStoredProcedure = "";
			clsDALFBIRegistrationParameter objClsFBIRegistrationParameter = new clsDALFBIRegistrationParameter();
			
			try 
			{

				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spInsertFBIRegistration";

				cmd.CommandText = strStoredProcedure;

				objClsFBIRegistrationParameter.SetParameter( ref cmd, vdrFBIRegistration, DORVAVO.clsEnum.enmSQLOperation.Insert );

				// The caller owns rcnn and rtrn: the connection must be open, the transaction must
				// belong to it, and nothing here opens, commits or closes.
				cmd.Connection = rcnn;
				
				// SqlCommand refuses to run on a connection with a pending local transaction
				// unless the command is enlisted in that transaction.
				cmd.Transaction = rtrn;

				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		#endregion

		#region UPDATE - Stored Procedure
	
		// UPDATE, DATA ROW AS METHOD ARGUMENT
		
		public bool UpdateRow( dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			int intNoOfRowsEffected = 0;
			
			clsDALFBIRegistrationParameter objClsFBIRegistrationParameter = new clsDALFBIRegistrationParameter();
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spUpdateFBIRegistration";

				cmd.CommandText = strStoredProcedure;

				// Update puts @lngPK from the row's key column first, so the row must hold the key
				// of the record to change.
				objClsFBIRegistrationParameter.SetParameter( ref cmd, vdrFBIRegistration, DORVAVO.clsEnum.enmSQLOperation.Update  );

				cmd.Connection = cnn;
				
				cnn.Open();
				
				intNoOfRowsEffected = cmd.ExecuteNonQuery(); 

				// A key with no matching record affects 0 rows and returns false; a failed lookup
				// also leaves the result false.
				if( intNoOfRowsEffected == 0 )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		// UPDATE, DATA ROW AS METHOD ARGUMENT
		
		public bool UpdateRow( dstFBIRegistration.tblFBIRegistrationRow vdrFBIRegistration, ref SqlConnection rcnn, ref SqlTransaction rtrn ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			int intNoOfRowsEffected = 0;
			clsDALFBIRegistrationParameter objClsFBIRegistrationParameter = new clsDALFBIRegistrationParameter();
			
			try 
			{

				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spUpdateFBIRegistration";

				cmd.CommandText = strStoredProcedure;

				objClsFBIRegistrationParameter.SetParameter( ref cmd, vdrFBIRegistration, DORVAVO.clsEnum.enmSQLOperation.Update  );

				cmd.Connection = rcnn;
				
				cmd.Transaction = rtrn;

				// Zero affected rows gives false but rolls nothing back; the caller decides
				// whether to commit rtrn.
				intNoOfRowsEffected = cmd.ExecuteNonQuery(); 

				if( intNoOfRowsEffected == 0 )
				{
				    blnSuccess = false;
				}
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		#endregion
		
		#region Select By FK Methods - Data Table

		/// <summary>
		/// Loads the rows that the contact foreign-key procedure returns for vintFK into the
		/// caller's table, with the same result rule as SelectRow.
		/// </summary>
		public bool SelectByFKContact( int vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);

				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spSelectByFKForFBIRegistrationByContact";

				cmd.CommandText = strStoredProcedure;

				// The foreign key goes under @lngFK, not @lngPK; a value with no matching rows
				// leaves the result false.
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();

				// Rows from an earlier call on the same table stay in it. Loading by contact and
				// then by sender into one table keeps rows from both calls, and the count below
				// covers them all.
				rdtFBIRegistration.Load(cmd.ExecuteReader());

				if( ( rdtFBIRegistration.Rows.Count == 0 ) )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		/// <summary>
		/// Identical flow to SelectByFKContact, differing only in the procedure it calls.
		/// </summary>
		public bool SelectByFKLUSender( int vintFK, ref dstFBIRegistration.tblFBIRegistrationDataTable rdtFBIRegistration ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);

				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spSelectByFKForFBIRegistrationByLUSender";

				cmd.CommandText = strStoredProcedure;

				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();

				// The same merge into existing rows applies here, so a table reused from the
				// contact lookup still counts those rows.
				rdtFBIRegistration.Load(cmd.ExecuteReader());

				if( ( rdtFBIRegistration.Rows.Count == 0 ) )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		#endregion

		#region Delete By FK Methods - Stored Procedure

		/// <summary>
		/// Runs the delete-by-contact procedure for vintFK. It returns false when no row is
		/// affected, which is also the result for a foreign key that has no rows left to delete.
		/// </summary>
		public bool DeleteByFKContact( int vintFK ) 
		{
			bool    blnSuccess = true;
			string  strStoredProcedure = "";
			string  strConnectionString = "";
		    int		intNoOfRowsEffected = 0;
		
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spDeleteByFKForFBIRegistrationByContact";

				cmd.CommandText = strStoredProcedure;

				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();
				
				// Example: a procedure that removes 3 rows gives a count of 3 and the result stays
				// true; 0 gives false.
				intNoOfRowsEffected = cmd.ExecuteNonQuery();

				if( intNoOfRowsEffected == 0 )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		/// <summary>
		/// Same flow as DeleteByFKContact, using the sender procedure; false means no row was
		/// affected, not that the call failed.
		/// </summary>
		public bool DeleteByFKLUSender( int vintFK ) 
		{
			bool    blnSuccess = true;
			string  strStoredProcedure = "";
			string  strConnectionString = "";
		    int		intNoOfRowsEffected = 0;
		
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spDeleteByFKForFBIRegistrationByLUSender";

				cmd.CommandText = strStoredProcedure;

				// @lngFK carries the sender key here, under the same parameter name as the contact
				// variant.
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();
				
				intNoOfRowsEffected = cmd.ExecuteNonQuery();

				if( intNoOfRowsEffected == 0 )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				blnSuccess = false;
			
				// EXPLICIT TRAP

				throw;
		    }
		    catch (Exception Exc) 
		    {
  		        blnSuccess = false;
				
				// IMPLICIT TRAP

				throw;
		    }
			
			return blnSuccess;
		}

		#endregion
	}
}
