/*
 * Runs stored procedures against one table. Most public methods open their own SQL Server
 * connection from the string supplied by clsConnection, run one procedure and close the
 * connection. The two overloads taking a connection and transaction use the caller's instead.
 * Reads load rows into a typed data table supplied by the caller, deletes and updates judge
 * success by the affected-row count, and inserts return the new key through a ref argument. Row
 * values for inserts and updates become command parameters through
 * clsDALIRRemittanceExcludeCTParameter.SetParameter. Every method rethrows what it catches, so a
 * false return comes from an empty result, zero affected rows or a false result from
 * GetConnectionString, never from a caught error.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
	
	/// <summary>
	/// Declares no fields, so an instance keeps no state between calls, and each call builds its
	/// own SqlCommand.
	/// </summary>
	public class clsDALIRRemittanceExcludeCT

	{
		
		/// <summary>
		/// Fills the caller's table with the row whose key is vintPK, using
		/// spSelect1IRRemittanceExcludeCT. The table is filled in place, and the method returns
		/// false when it holds no rows afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRetValue = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objCN = new clsConnection();
				// The connection string comes back through the ref argument, and the boolean
				// GetConnectionString returns becomes the method's starting result. A false here
				// is therefore returned even if the query later succeeds.
				blnRetValue = objCN.GetConnectionString(ref strConn);
				// The using block disposes the connection on every way out of the block, including
				// the rethrows below.
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1IRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                // The key is sent as an int named @lngPK, and this name must match the procedure's
                // parameter, because SqlClient binds parameters by name.
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				
				// DataTable.Load reads the reader to the end and closes it. A row whose primary
				// key already exists in the table is merged into that row rather than added again.
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());
				// Count includes rows that were in the table before Load, so a table passed in
				// non-empty gives true even when vintPK matches nothing.
				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
				{
					blnRetValue = false;
				}
				// Close is reached only on success; if ExecuteReader or Load throws, the
				// using block disposes the connection.
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				// Rethrowing here and in the next catch reports database and other failures to
				// callers as exceptions rather than as a false return.
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
	
    			
		/// <summary>
		/// Loads every row returned by spSelectAllIRRemittanceExcludeCT, which takes no parameters.
		/// It returns false only when the caller's table is still empty after loading.
		/// </summary>
		public bool SelectRows(ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRetValue = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectAllIRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
				cnn.Open();
				
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());

				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
				
		
		/// <summary>
		/// Deletes by key through spDelete1IRRemittanceExcludeCT. A key that matches no stored row
		/// gives a false return rather than an exception.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDelete1IRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				
				// ExecuteNonQuery returns the number of rows affected, and only an exact 0 turns
				// the result false. A -1, which SQL Server reports when the procedure sets NOCOUNT
				// on, still counts as success.
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)					
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
				
		
		/// <summary>
		/// Runs spDeleteAllIRRemittanceExcludeCT with no parameters. If the procedure affects no
		/// rows, for example because nothing is left to delete, the result is false.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteAllIRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
				cnn.Open();
				
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)					
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}
  		
		
		/// <summary>
		/// Inserts one row on its own connection and returns the key the procedure produces through
		/// rintPKRowJustInserted. No row count is checked, so the result is true unless
		/// GetConnectionString returned false.
		/// </summary>
		public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			clsDALIRRemittanceExcludeCTParameter parDALIRRemittanceExcludeCTParameter = new clsDALIRRemittanceExcludeCTParameter();
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertIRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                // The Insert operation tells the parameter class which parameter set to build, and
                // the parameters are added before the connection is opened.
                parDALIRRemittanceExcludeCTParameter.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
				cnn.Open();
			
				// ExecuteScalar returns the first column of the first row, so the procedure must
				// yield the new key there as an int. The unboxing cast throws on null, DBNull or
				// any other type, such as a decimal, and rintPKRowJustInserted then keeps its
				// previous value.
				rintPKRowJustInserted = (int) cmd.ExecuteScalar();
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
		
		/// <summary>
		/// Use this form inside the caller's transaction. It never opens or closes rcnn, so the
		/// caller must pass an open connection and a transaction begun on it, then commit or roll
		/// back afterwards. It returns true whenever no exception is thrown.
		/// </summary>
		public bool InsertRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRetValue = true;
			string strSQL = "";
			clsDALIRRemittanceExcludeCTParameter parDALIRRemittanceExcludeCTParameter = new clsDALIRRemittanceExcludeCTParameter();
			try
			{
				 SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertIRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                parDALIRRemittanceExcludeCTParameter.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
				// SqlCommand will not run on a connection that has a pending local transaction
				// unless the command is enlisted in it, so this assignment is needed whenever rtrn
				// is active.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (int) cmd.ExecuteScalar();
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}

		
		/// <summary>
		/// Sends the row's values to spUpdateIRRemittanceExcludeCT with the Update operation on a
		/// fresh connection. The result is false when the procedure affects zero rows, for example
		/// when no stored row matches.
		/// </summary>
		public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			clsDALIRRemittanceExcludeCTParameter parDALIRRemittanceExcludeCTParameter = new clsDALIRRemittanceExcludeCTParameter();
			
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdateIRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                // The Update operation is passed so the parameter class can build the parameter
                // set for an update rather than an insert.
                parDALIRRemittanceExcludeCTParameter.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
				cnn.Open();
				
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)											
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
				
		
		/// <summary>
		/// This is UpdateRow on the caller's open connection and transaction. A zero affected-row
		/// count only yields false here, and rolling back is left to the caller.
		/// </summary>
		public bool UpdateRow(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			int iReturnValues = 0;
			clsDALIRRemittanceExcludeCTParameter parDALIRRemittanceExcludeCTParameter = new clsDALIRRemittanceExcludeCTParameter();
			
			try
			{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdateIRRemittanceExcludeCT";
                cmd.CommandText = strSQL;
                parDALIRRemittanceExcludeCTParameter.SetParameter(ref cmd, vdrIRRemittanceExcludeCT, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				// Without a cnn.Open call, an rcnn that is still closed makes ExecuteNonQuery
				// throw, and that exception is rethrown.
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)											
				{
					blnRetValue = false;
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
				
				

		
		public bool SelectByFKLUPayFrequency(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRetValue =  true;
			string strSQL = "";
			string strConn = "";
			try
			{									
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForIRRemittanceExcludeCTByLUPayFrequency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				// Several matching rows are all loaded, and rows already in the table also count
				// toward the non-empty test that follows.
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());

				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}

		

		
		/// <summary>
		/// This repeats the pattern above through spSelectByFKForIRRemittanceExcludeCTByCompany. An
		/// unmatched vintFK gives an empty result and false, not an exception.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRetValue =  true;
			string strSQL = "";
			string strConn = "";
			try
			{									
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForIRRemittanceExcludeCTByCompany";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());

				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}

		

		
		/// <summary>
		/// This repeats the same pattern through spSelectByFKForIRRemittanceExcludeCTByLUTaxYear.
		/// </summary>
		public bool SelectByFKLUTaxYear(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRetValue =  true;
			string strSQL = "";
			string strConn = "";
			try
			{									
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForIRRemittanceExcludeCTByLUTaxYear";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());

				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}

		

		
		/// <summary>
		/// This repeats the same pattern through spSelectByFKForIRRemittanceExcludeCTByUser.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
		{
			bool blnRetValue =  true;
			string strSQL = "";
			string strConn = "";
			try
			{									
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForIRRemittanceExcludeCTByUser";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				rdtIRRemittanceExcludeCT.Load(cmd.ExecuteReader());

				if (rdtIRRemittanceExcludeCT.Rows.Count == 0)
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}

		

		
		public bool DeleteByFKLUPayFrequency(int vintFK)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForIRRemittanceExcludeCTByLUPayFrequency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				// Any number of rows may go in one call, and the count is used only to tell zero
				// from non-zero.
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)					
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}
		

		
		/// <summary>
		/// This delete repeats that pattern through spDeleteByFKForIRRemittanceExcludeCTByCompany.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForIRRemittanceExcludeCTByCompany";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)					
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}
		

		
		/// <summary>
		/// This delete repeats that pattern through
		/// spDeleteByFKForIRRemittanceExcludeCTByLUTaxYear.
		/// </summary>
		public bool DeleteByFKLUTaxYear(int vintFK)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForIRRemittanceExcludeCTByLUTaxYear";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)					
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}
		

		
		/// <summary>
		/// This delete repeats that pattern through spDeleteByFKForIRRemittanceExcludeCTByUser, and
		/// zero affected rows again gives false.
		/// </summary>
		public bool DeleteByFKUser(int vintFK)
		{
			bool blnRetValue  = true;
			string strSQL = "";
			string strConn = "";
			int iReturnValues = 0;
			try
			{
				clsConnection objCN = new clsConnection();
				blnRetValue = objCN.GetConnectionString(ref strConn);
				using (SqlConnection cnn = new SqlConnection(strConn))
				{
				SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForIRRemittanceExcludeCTByUser";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				
				iReturnValues = cmd.ExecuteNonQuery();
					
				if (iReturnValues == 0)					
				{
					blnRetValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			return blnRetValue;
		}
		
  	}
}
