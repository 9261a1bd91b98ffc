/*
 * Runs the stored procedures that read, add, change and remove temp Q portal update rows. The
 * self-contained methods take a connection string from clsConnection, open a new SqlConnection,
 * execute one command and close the connection once it has run. Insert and update hand the row to
 * clsDALTempQPortalUpdateParameter to fill the parameters. Their overloads with a connection and
 * transaction run on the caller's open connection inside the caller's transaction. Each method
 * returns a success flag and rethrows any exception it catches.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Instances hold no fields, so one object can serve many calls, and each method call is
	/// independent.
	/// </summary>
	public class clsDALTempQPortalUpdate
	{

		/// <summary>
		/// Loads the row with key vintPK into the caller's table, and returns false when the table
		/// has no rows afterwards. DataTable.Load merges into existing rows, so a table that
		/// already held rows never yields false.
		/// </summary>
		public bool SelectRow(  int vintPK,
			ref dstTempQPortalUpdate.tblTempQPortalUpdateDataTable rdtTempQPortalUpdate)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";

			try 
			{
				//GET CONNECTION STRING
				clsConnection objConn = new clsConnection();
				// If GetConnectionString returns false, that value stays in blnSuccess and is
				// returned even when rows load.
				blnSuccess = objConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;

				//SP NAME
				strSQL = "spSelect1TempQPortalUpdate";
				cmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				cmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;
				cnn.Open();
				rdtTempQPortalUpdate.Load(cmd.ExecuteReader());

				if(rdtTempQPortalUpdate.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
		/// <summary>
		/// Loads all rows from the procedure; false when the table is still empty after loading.
		/// </summary>
		public bool SelectRows(ref dstTempQPortalUpdate.tblTempQPortalUpdateDataTable rdtTempQPortalUpdate)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";

			try 
			{
				//GET CONNECTION STRING
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;

				//SP NAME
				strSQL = "spSelectAllTempQPortalUpdate";

				cmd.CommandText = strSQL;

				cmd.Connection = cnn;
				cnn.Open();
				rdtTempQPortalUpdate.Load(cmd.ExecuteReader());

				if(rdtTempQPortalUpdate.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}

		/// <summary>
		/// Deletes the row with key vintPK; false when the procedure reports 0 affected rows.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";
			int intRC = 0;

			try 
			{
				//GET CONNECTION STRING
				clsConnection clsConn = new clsConnection();
				blnSuccess = clsConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection objcnn = new SqlConnection(strConnection);
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spDelete1TempQPortalUpdate";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				objcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				objcmd.Connection = objcnn;
				objcnn.Open();
				// ExecuteNonQuery yields -1 when the procedure reports no counts; only exactly 0
				// becomes false, so -1 is treated as success.
				intRC = objcmd.ExecuteNonQuery();

				if(intRC == 0)
				{
					blnSuccess = false;
				}

				objcnn.Close();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
		/// <summary>
		/// Deletes all rows in one procedure call, with the same count rule as DeleteRow.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";
			int intRC = 0;

			try 
			{
				//GET CONNECTION STRING
				clsConnection clsConn = new clsConnection();
				blnSuccess = clsConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection objcnn = new SqlConnection(strConnection);
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spDeleteAllTempQPortalUpdate";

				objcmd.CommandText = strSQL;

				objcmd.Connection = objcnn;
				objcnn.Open();
				intRC = objcmd.ExecuteNonQuery();

				if(intRC == 0)
				{
					blnSuccess = false;
				}

				objcnn.Close();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}

		/// <summary>
		/// Inserts the row and returns its new key through rintPKRowJustInserted. The procedure
		/// must return an int as the first column of its first row, because the cast throws on null
		/// or any other type. The return value is true whenever no exception occurs.
		/// </summary>
		public bool InsertRow(  dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate,
			ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";
			clsDALTempQPortalUpdateParameter clsSQLParameter = new clsDALTempQPortalUpdateParameter();

			try 
			{
				//GET CONNECTION STRING
				clsConnection clsConn = new clsConnection();
				blnSuccess = clsConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection objcnn = new SqlConnection(strConnection);
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spInsertTempQPortalUpdate";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd,
					vdrTempQPortalUpdate, clsEnum.enmSQLOperation.Insert);

				objcmd.Connection = objcnn;
				objcnn.Open();
				// ExecuteScalar reads only the first column of the first row; any further rows or
				// columns the procedure returns are ignored.
				rintPKRowJustInserted = (int)objcmd.ExecuteScalar();

				objcnn.Close();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
		/// <summary>
		/// Transactional insert: rcnn must already be open and rtrn must belong to it. This method
		/// opens, closes, commits and rolls back nothing, so those stay with the caller.
		/// </summary>
		public bool InsertRow(  dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate,
			ref int rintPKRowJustInserted,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strSQL = "";
			clsDALTempQPortalUpdateParameter clsSQLParameter = new clsDALTempQPortalUpdateParameter();

			try 
			{
				//SQL CONNECTION AND COMMAND OBJECTS
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spInsertTempQPortalUpdate";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd,
					vdrTempQPortalUpdate, clsEnum.enmSQLOperation.Insert);

				objcmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction, or execution throws InvalidOperationException.
				objcmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)objcmd.ExecuteScalar();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}


		/// <summary>
		/// Updates the row through the helper's Update parameter set; false when the procedure
		/// reports 0 affected rows.
		/// </summary>
		public bool UpdateRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";
			int intRC = 0;
			clsDALTempQPortalUpdateParameter clsSQLParameter = new clsDALTempQPortalUpdateParameter();

			try 
			{
				//GET CONNECTION STRING
				clsConnection clsConn = new clsConnection();
				blnSuccess = clsConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection objcnn = new SqlConnection(strConnection);
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spUpdateTempQPortalUpdate";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd, 
					vdrTempQPortalUpdate, clsEnum.enmSQLOperation.Update);

				objcmd.Connection = objcnn;
				objcnn.Open();
				// InsertRow checks no count, but this method turns a reported count of 0 into
				// false.
				intRC = objcmd.ExecuteNonQuery();
				if(intRC == 0)
				{
					blnSuccess = false;
				}

				objcnn.Close();
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
		/// <summary>
		/// Transactional update on the caller's open connection and transaction; a false result
		/// rolls nothing back, so the caller chooses whether to commit.
		/// </summary>
		public bool UpdateRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strSQL = "";
			int intRC = 0;
			clsDALTempQPortalUpdateParameter clsSQLParameter = new clsDALTempQPortalUpdateParameter();

			try 
			{
				//SQL CONNECTION AND COMMAND OBJECTS
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spUpdateTempQPortalUpdate";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd,
					vdrTempQPortalUpdate, clsEnum.enmSQLOperation.Update);

				objcmd.Connection = rcnn;
				objcmd.Transaction = rtrn;
				intRC = objcmd.ExecuteNonQuery();
				if(intRC == 0)
				{
					blnSuccess = false;
				}
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
	}
}
