/*
 * Reads and writes beneficiary-type rows by calling named stored procedures. The stand-alone
 * methods get a connection string from clsConnection, open a new SqlConnection, run one procedure
 * and close it. The insert and update overloads that accept a connection and transaction run on
 * the caller's open connection and leave commit and close to the caller. Inserts and updates pass
 * the typed row to clsDALBeneficiaryTypeParameter, which adds the column parameters. Selects,
 * deletes and updates return false when nothing was loaded or affected, inserts pass the new key
 * back by ref, and every exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard; 

namespace DORVAVO
{		
	[System.ComponentModel.DataObjectAttribute()]
	public class clsDALBeneficiaryType
	{
		#region SELECT - Data Table

		// LOOKUP, SELECT 1 ROW BY PK

		public bool SelectRow( int vintPK, ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType ) 
		{
			// Starts true and is then overwritten by the connection-string lookup, so the result
			// is false when that lookup reports failure or when the table is empty after loading.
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

				strStoredProcedure = "spSelect1BeneficiaryType";

				cmd.CommandText = strStoredProcedure;

				// The key is sent as the Int parameter @lngPK. A key that matches nothing is not
				// an error here; it simply leaves the table empty and the result false.
				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;

				cnn.Open();

				// DataTable.Load reads the reader's first result set and merges its rows into
				// whatever the caller's table already holds.
				rdtBeneficiaryType.Load( cmd.ExecuteReader() );

				// Because of that merge, the check also sees old rows: a table passed in with 2
				// rows and a procedure returning none still has Rows.Count 2, so the method
				// returns true.
				if( ( rdtBeneficiaryType.Rows.Count == 0 ) )
				{
				    blnSuccess = false;
				}
				
				cnn.Close();
				
			}
#pragma warning disable 0168
		    catch (SqlException SQLexc) 
#pragma warning restore 0168
			{
				// A SqlException is rethrown with its original stack, so the caller receives the
				// exception rather than a false return.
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

		// LOOKUP, SELECT ALL ROWS

		public bool SelectRows( ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType ) 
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

				strStoredProcedure = "spSelectAllBeneficiaryType";

				cmd.CommandText = strStoredProcedure;
								
				cmd.Connection = cnn;

				cnn.Open();

				rdtBeneficiaryType.Load( cmd.ExecuteReader() );

				// An empty table is reported as false even though no error occurred, so callers
				// should not treat false as a database failure.
				if( ( rdtBeneficiaryType.Rows.Count == 0 ) )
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

				strStoredProcedure = "spDelete1BeneficiaryType";

				cmd.CommandText = strStoredProcedure;

				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;

				cnn.Open();
				
				// ExecuteNonQuery returns the number of rows affected. If the procedure sets
				// NOCOUNT ON it returns -1 instead, which is not 0 and therefore counts as
				// success.
				intNoOfRowsEffected = cmd.ExecuteNonQuery();

				// Example: deleting a key that no longer exists affects 0 rows and returns false
				// without raising any error.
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

				strStoredProcedure = "spDeleteAllBeneficiaryType";

				cmd.CommandText = strStoredProcedure;
				
				cmd.Connection = cnn;

				cnn.Open();
				
				// On a table that is already empty this affects 0 rows, so the method returns
				// false.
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

		#region INSERT - Stored Procedure

		// INSERT, DATA ROW AS METHOD ARGUMENT (ID PK PASSED BACK IN RINT PARAMETER)
		
		public bool InsertRow( dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			clsDALBeneficiaryTypeParameter objClsBeneficiaryTypeParameter = new clsDALBeneficiaryTypeParameter();
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				// On this path the lookup's bool is the only thing that sets the result; nothing
				// checks how many rows the insert touched.
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spInsertBeneficiaryType";

				cmd.CommandText = strStoredProcedure;

				// Passing Insert makes the parameter helper leave out @lngPK, so the new key comes
				// from the procedure's result rather than from the row.
				objClsBeneficiaryTypeParameter.SetParameter( ref cmd, vdrBeneficiaryType, DORVAVO.clsEnum.enmSQLOperation.Insert );

				cmd.Connection = cnn;
				
				cnn.Open();
				
				// ExecuteScalar returns the first column of the first row. The unboxing cast needs
				// a boxed int there, so null, DBNull or a value of another type such as decimal
				// throws instead of being converted.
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
		
		public bool InsertRow( dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn ) 
		{
			// No connection string is looked up in this overload, so it returns true whenever the
			// insert does not throw.
			bool blnSuccess = true;
			string strStoredProcedure = "";
			clsDALBeneficiaryTypeParameter objClsBeneficiaryTypeParameter = new clsDALBeneficiaryTypeParameter();
			
			try 
			{

				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spInsertBeneficiaryType";

				cmd.CommandText = strStoredProcedure;

				objClsBeneficiaryTypeParameter.SetParameter( ref cmd, vdrBeneficiaryType, DORVAVO.clsEnum.enmSQLOperation.Insert );

				// rcnn must already be open and rtrn must belong to it; this method neither opens,
				// commits nor closes anything.
				cmd.Connection = rcnn;
				
				// SqlCommand will not execute on a connection with a pending local transaction
				// unless the command is enlisted in it, so this assignment is required.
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
		
		public bool UpdateRow( dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			string strConnectionString = "";
			
			int intNoOfRowsEffected = 0;
			
			clsDALBeneficiaryTypeParameter objClsBeneficiaryTypeParameter = new clsDALBeneficiaryTypeParameter();
			
			try 
			{
				clsConnection objClsConnection = new clsConnection();
				blnSuccess = objClsConnection.GetConnectionString( ref strConnectionString );

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spUpdateBeneficiaryType";

				cmd.CommandText = strStoredProcedure;

				// For Update the helper adds @lngPK from the row's key column first, so the row
				// must carry the key of the record being changed.
				objClsBeneficiaryTypeParameter.SetParameter( ref cmd, vdrBeneficiaryType, DORVAVO.clsEnum.enmSQLOperation.Update  );

				cmd.Connection = cnn;
				
				cnn.Open();
				
				intNoOfRowsEffected = cmd.ExecuteNonQuery(); 

				// Zero affected rows, for example when the key matches no record, gives false; a
				// failed connection-string lookup also leaves the result false.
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
		
		public bool UpdateRow( dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref SqlConnection rcnn, ref SqlTransaction rtrn ) 
		{
			bool blnSuccess = true;
			string strStoredProcedure = "";
			int intNoOfRowsEffected = 0;
			clsDALBeneficiaryTypeParameter objClsBeneficiaryTypeParameter = new clsDALBeneficiaryTypeParameter();
			
			try 
			{

				SqlCommand cmd = new SqlCommand();
	
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProcedure = "spUpdateBeneficiaryType";

				cmd.CommandText = strStoredProcedure;

				objClsBeneficiaryTypeParameter.SetParameter( ref cmd, vdrBeneficiaryType, DORVAVO.clsEnum.enmSQLOperation.Update  );

				// Runs on the caller's open connection inside rtrn. A false result for zero rows
				// rolls nothing back, so the caller decides whether to commit.
				cmd.Connection = rcnn;
				
				cmd.Transaction = rtrn;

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
	}
}
