/*
 * Reads and writes rows of one table through stored procedures, with one database round trip per
 * public method. Most methods get a connection string from clsConnection, build a stored-procedure
 * command, open their own SqlConnection, run the command and close the connection in a finally
 * block. Reads fill a typed DataTable supplied by the caller, and writes count the rows affected
 * or return the new key. Each method turns that outcome into a bool: false when nothing came back
 * or nothing changed. The InsertRow and UpdateRow overloads that take a connection and a
 * transaction run on the caller's open connection instead, so opening, committing, rolling back
 * and closing are left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO 
{

	public class clsDALUserReportPrinter 
	{
		/// <summary>
		/// Loads the row matching vintPK into the caller's table through
		/// spSelect1UserReportPrinter, and returns true when the table holds at least one row
		/// afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";

			try
			{
				clsConnection mclsConnection = new clsConnection();
				// The result starts as whatever GetConnectionString reports, and later steps can
				// only turn it false, so a false here is returned even when rows are loaded.
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				// A new connection is made on every call and is not shared; it stays closed until
				// Open below, after the command is fully set up.
				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure; 

				mbytSQLStatement = "spSelect1UserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;

				// The key goes in as a typed Int parameter rather than as SQL text, and its name
				// must match the procedure's parameter name.
				mcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				mcmd.Connection = mcnn;    
				mcnn.Open();
				try
				{
					// DataTable.Load adds the reader's rows to whatever the table already holds,
					// and the count test below counts all of them, so pass an empty table if the
					// return is to mean that this key was found.
					rdtUserReportPrinter.Load(mcmd.ExecuteReader()); 

					//If a row was not retrieved return false.
					if (rdtUserReportPrinter.Rows.Count == 0)
						mblnboo = false;
				}
				finally
				{
					// Closing in finally releases the connection even when ExecuteReader or Load
					// throws, and the exception still goes on to the catch blocks below.
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				// Both handlers rethrow, so on failure the caller gets the exception rather than a
				// return value.
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			// Example: a key matching one row gives Rows.Count 1 and returns true, while a key
			// with no row leaves an empty table and returns false.
			return mblnboo;
								
		}

		/// <summary>
		/// Fills the table with every row spSelectAllUserReportPrinter returns, using no
		/// parameters; false means the table is still empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";

			try
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure; 

				mbytSQLStatement = "spSelectAllUserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;


				mcmd.Connection = mcnn;    
				mcnn.Open();
				try
				{
					// As in SelectRow, rows already in the table before the call count toward the
					// non-empty check.
					rdtUserReportPrinter.Load(mcmd.ExecuteReader()); 

					//If a row was not retrieved return false.
					if (rdtUserReportPrinter.Rows.Count == 0)
						mblnboo = false;
				}
				finally
				{
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			return mblnboo;
								
		}


		/// <summary>
		/// Deletes the row matching vintPK through spDelete1UserReportPrinter and uses the
		/// affected-row count to report whether anything was removed.
		/// </summary>
		public bool DeleteRow(int vintPK) 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			int mintNumberOfRowsAffected = 0;
			
			try 
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);
					
				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				
				SqlCommand mcmd = new SqlCommand(); 
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spDelete1UserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;

				mcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					// ExecuteNonQuery returns the number of rows affected. For one existing key
					// that is 1 and the method returns true; for a key that no longer exists it is
					// 0 and the method returns false.
					mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

					//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
					if (mintNumberOfRowsAffected == 0)
						mblnboo = false; 
				}
				finally
				{
					mcnn.Close();
				}
			}

			catch (SqlException exc1)
			{
				mblnboo = false; 
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false; 
				throw exc2;
			}

			return mblnboo;
		}


		/// <summary>
		/// Runs spDeleteAllUserReportPrinter with no filter. If the table is already empty, the
		/// count is 0 and the return is false, so false does not signal an error here.
		/// </summary>
		public bool DeleteRows() 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			int mintNumberOfRowsAffected = 0;
			
			try 
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);
					
				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				
				SqlCommand mcmd = new SqlCommand(); 
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spDeleteAllUserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;


				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					// Any positive count, for example 25 rows cleared, leaves the result true;
					// only exactly zero turns it false.
					mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

					//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
					if (mintNumberOfRowsAffected == 0)
						mblnboo = false; 
				}
				finally
				{
					mcnn.Close();
				}
			}

			catch (SqlException exc1)
			{
				mblnboo = false; 
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false; 
				throw exc2;
			}

			return mblnboo;
		}


		/// <summary>
		/// Inserts one row on its own connection and passes the new primary key back through
		/// rintPKRowJustInserted, which is written only when ExecuteScalar and the cast succeed.
		/// </summary>
		public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			clsDALUserReportPrinterParameter mclsDALUserReportPrinterParameter = new clsDALUserReportPrinterParameter();

			try
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spInsertUserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;

				// SetParameter receives the command by ref along with the typed row and the Insert
				// operation value, and it must run before the command executes.
				mclsDALUserReportPrinterParameter.SetParameter(ref mcmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Insert);

				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					// ExecuteScalar yields the first column of the first row the procedure
					// returns. The unboxing cast needs a boxed int, so null, DBNull or another
					// numeric type throws and leaves rintPKRowJustInserted unchanged.
					rintPKRowJustInserted = (int)mcmd.ExecuteScalar();  //Returns the primary key (just inserted row).
				}
				finally
				{
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			// No row count is checked, so the return comes from GetConnectionString alone; a
			// failed insert shows up only as a thrown exception.
			return mblnboo;

		}
		/// <summary>
		/// Performs the same insert, but on the caller's connection and transaction. rcnn must
		/// already be open and rtrn must belong to it, and this method does not open, commit, roll
		/// back or close anything.
		/// </summary>
		public bool InsertRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			clsDALUserReportPrinterParameter mclsDALUserReportPrinterParameter = new clsDALUserReportPrinterParameter();

			try
			{
 				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spInsertUserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;

				mclsDALUserReportPrinterParameter.SetParameter(ref mcmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Insert);

				mcmd.Connection = rcnn;      
				// Enlisting the command is required because SqlCommand will not execute on a
				// connection that has a pending local transaction unless the command is attached
				// to that transaction.
				mcmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)mcmd.ExecuteScalar();  //Returns the primary key (just inserted row).
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			// This overload always returns true when it returns at all, because nothing but the
			// rethrowing catch blocks ever sets the result to false.
			return mblnboo;
		}

	
		/// <summary>
		/// Updates the row described by vdrUserReportPrinter through spUpdateUserReportPrinter on
		/// its own connection; returns false when no row was changed.
		/// </summary>
		public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter) 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			int mintNumberOfRowsAffected = 0;
			clsDALUserReportPrinterParameter mclsDALUserReportPrinterParameter = new clsDALUserReportPrinterParameter();

			try 
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spUpdateUserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;

				// Uses the same parameter helper as InsertRow, but with the Update operation
				// value.
				mclsDALUserReportPrinterParameter.SetParameter(ref mcmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Update);

				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

					//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
					if (mintNumberOfRowsAffected == 0)
						mblnboo = false; 
				}
				finally
				{
					mcnn.Close();
				}
			}

			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			return mblnboo;
	
		}
		/// <summary>
		/// Transactional counterpart of UpdateRow. A zero count returns false while the caller's
		/// transaction stays open, so the caller decides whether to commit or roll back.
		/// </summary>
		public bool UpdateRow(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref SqlConnection rcnn, ref SqlTransaction rtrn) 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			int mintNumberOfRowsAffected = 0;
			clsDALUserReportPrinterParameter mclsDALUserReportPrinterParameter = new clsDALUserReportPrinterParameter();

			try 
			{
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spUpdateUserReportPrinter";
				mcmd.CommandText = mbytSQLStatement;

				mclsDALUserReportPrinterParameter.SetParameter(ref mcmd, vdrUserReportPrinter, clsEnum.enmSQLOperation.Update);

				mcmd.Connection = rcnn;      
				mcmd.Transaction = rtrn;
				// There is no finally block here, because the connection belongs to the caller and
				// must stay open for later commands in the same transaction.
				mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

				//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
				if (mintNumberOfRowsAffected == 0)
					mblnboo = false; 
			}

			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			return mblnboo;
	
		}


		/// <summary>
		/// Loads every row that spSelectByFKForUserReportPrinterByReport matches on vintFK; the
		/// fill and empty-table rules are the same as in SelectRow.
		/// </summary>
		public bool SelectByFKReport(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";

			try
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure; 

				mbytSQLStatement = "spSelectByFKForUserReportPrinterByReport";
				mcmd.CommandText = mbytSQLStatement;

				// @lngFK is the only filter value. A value with no matching rows gives an empty
				// result and a false return.
				mcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				mcmd.Connection = mcnn;    
				mcnn.Open();
				try
				{
					rdtUserReportPrinter.Load(mcmd.ExecuteReader()); 

					//If a row was not retrieved return false.
					if (rdtUserReportPrinter.Rows.Count == 0)
						mblnboo = false;
				}
				finally
				{
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			return mblnboo;
								
		}
		/// <summary>
		/// Same flow as SelectByFKReport, but filtered through
		/// spSelectByFKForUserReportPrinterByPrinter.
		/// </summary>
		public bool SelectByFKPrinter(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";

			try
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure; 

				mbytSQLStatement = "spSelectByFKForUserReportPrinterByPrinter";
				mcmd.CommandText = mbytSQLStatement;

				mcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				mcmd.Connection = mcnn;    
				mcnn.Open();
				try
				{
					rdtUserReportPrinter.Load(mcmd.ExecuteReader()); 

					//If a row was not retrieved return false.
					if (rdtUserReportPrinter.Rows.Count == 0)
						mblnboo = false;
				}
				finally
				{
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			return mblnboo;
								
		}
		/// <summary>
		/// Same flow as SelectByFKReport, but filtered through
		/// spSelectByFKForUserReportPrinterByUser.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";

			try
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure; 

				mbytSQLStatement = "spSelectByFKForUserReportPrinterByUser";
				mcmd.CommandText = mbytSQLStatement;

				mcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				mcmd.Connection = mcnn;    
				mcnn.Open();
				try
				{
					rdtUserReportPrinter.Load(mcmd.ExecuteReader()); 

					//If a row was not retrieved return false.
					if (rdtUserReportPrinter.Rows.Count == 0)
						mblnboo = false;
				}
				finally
				{
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			return mblnboo;
								
		}

		/// <summary>
		/// Removes every row the procedure matches on vintFK, so the count can be more than 1. For
		/// example, 3 matching rows give 3 and return true, while none give 0 and return false.
		/// </summary>
		public bool DeleteByFKReport(int vintFK) 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			int mintNumberOfRowsAffected = 0;
			
			try 
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);
					
				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				
				SqlCommand mcmd = new SqlCommand(); 
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spDeleteByFKForUserReportPrinterByReport";
				mcmd.CommandText = mbytSQLStatement;

				mcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					// A positive count of any size keeps the result true; only zero turns it
					// false.
					mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

					//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
					if (mintNumberOfRowsAffected == 0)
						mblnboo = false; 
				}
				finally
				{
					mcnn.Close();
				}
			}

			catch (SqlException exc1)
			{
				mblnboo = false; 
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false; 
				throw exc2;
			}

			return mblnboo;
		}
		/// <summary>
		/// Same delete-by-filter flow as DeleteByFKReport, through
		/// spDeleteByFKForUserReportPrinterByPrinter.
		/// </summary>
		public bool DeleteByFKPrinter(int vintFK) 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			int mintNumberOfRowsAffected = 0;
			
			try 
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);
					
				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				
				SqlCommand mcmd = new SqlCommand(); 
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spDeleteByFKForUserReportPrinterByPrinter";
				mcmd.CommandText = mbytSQLStatement;

				mcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

					//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
					if (mintNumberOfRowsAffected == 0)
						mblnboo = false; 
				}
				finally
				{
					mcnn.Close();
				}
			}

			catch (SqlException exc1)
			{
				mblnboo = false; 
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false; 
				throw exc2;
			}

			return mblnboo;
		}
		/// <summary>
		/// Same delete-by-filter flow as DeleteByFKReport, through
		/// spDeleteByFKForUserReportPrinterByUser.
		/// </summary>
		public bool DeleteByFKUser(int vintFK) 
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";
			int mintNumberOfRowsAffected = 0;
			
			try 
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);
					
				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				
				SqlCommand mcmd = new SqlCommand(); 
				mcmd.CommandType = System.Data.CommandType.StoredProcedure;

				mbytSQLStatement = "spDeleteByFKForUserReportPrinterByUser";
				mcmd.CommandText = mbytSQLStatement;

				mcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				mcmd.Connection = mcnn;
				mcnn.Open();
				try
				{
					mintNumberOfRowsAffected = mcmd.ExecuteNonQuery();

					//If a row was not affected perhaps the database is out of sync from the user's last refresh. Return false.
					if (mintNumberOfRowsAffected == 0)
						mblnboo = false; 
				}
				finally
				{
					mcnn.Close();
				}
			}

			catch (SqlException exc1)
			{
				mblnboo = false; 
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false; 
				throw exc2;
			}

			return mblnboo;
		}


		/// <summary>
		/// Filters on two values at once through spxSelectByFKForUserReportPrinterByReportAndUser;
		/// both values are always sent, and neither is treated as optional.
		/// </summary>
		public bool SelectByFKReportandFKUser(int vintFKReport, int vintFKUser, ref dstUserReportPrinter.tblUserReportPrinterDataTable rdtUserReportPrinter)
		{
			bool mblnboo = true;
			string mbytSQLStatement = "";
			string mbytConnectionString = "";

			try
			{
				clsConnection mclsConnection = new clsConnection();
				mblnboo = mclsConnection.GetConnectionString(ref mbytConnectionString);

				SqlConnection mcnn = new SqlConnection(mbytConnectionString);
				SqlCommand mcmd = new SqlCommand();
				mcmd.CommandType = System.Data.CommandType.StoredProcedure; 

				mbytSQLStatement = "spxSelectByFKForUserReportPrinterByReportAndUser";
				mcmd.CommandText = mbytSQLStatement;

				// Both parameter names must match the procedure's own, or the call fails with a
				// SqlException that is rethrown to the caller.
				mcmd.Parameters.Add("@lngFKReport",SqlDbType.Int).Value = vintFKReport;
				mcmd.Parameters.Add("@lngFKUser",SqlDbType.Int).Value = vintFKUser;

				mcmd.Connection = mcnn;    
				mcnn.Open();
				try
				{
					// If the table already holds rows from an earlier call, the count check below
					// passes even when this pair matches nothing.
					rdtUserReportPrinter.Load(mcmd.ExecuteReader()); 

					//If a row was not retrieved return false.
					if (rdtUserReportPrinter.Rows.Count == 0)
						mblnboo = false;
				}
				finally
				{
					mcnn.Close();
				}
			}
			catch (SqlException exc1)
			{
				mblnboo = false;
				throw exc1;
			}
			catch (Exception exc2)
			{
				mblnboo = false;
				throw exc2;
			}

			// Example: a pair matching two rows in an empty table gives Rows.Count 2 and returns
			// true.
			return mblnboo;
								
		}

	}//end of class

}//end of namespace
