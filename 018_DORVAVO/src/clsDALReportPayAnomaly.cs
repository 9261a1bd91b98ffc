/*
 * Runs the stored procedures that read, add, change and remove report pay anomaly rows. Each
 * self-contained method gets its connection string from clsConnection, builds a stored-procedure
 * command, opens a new SqlConnection and closes it in a finally block. Insert and update pass the
 * row to clsDALReportPayAnomalyParameter to fill the command's parameters. Their overloads that
 * take a connection and transaction run on the caller's open connection instead, so the write
 * joins the caller's transaction. Every method returns a success flag and rethrows any exception
 * it catches.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	public partial class clsDALReportPayAnomaly
	{

		/// <summary>
		/// Loads the row whose key is vintPK into the caller's table, and returns false when the
		/// table holds no rows afterwards. DataTable.Load merges into rows already present, so pass
		/// an empty table if the result should reflect only this query.
		/// </summary>
		public bool SelectRow(  int vintPK,
			ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";

			try 
			{
				//GET CONNECTION STRING
				clsConnection objConn = new clsConnection();
				// A false from GetConnectionString stays in blnSuccess, so the method then returns
				// false even if rows load.
				blnSuccess = objConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;

				//SP NAME
				strSQL = "spSelect1ReportPayAnomaly";
				cmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				cmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				rdtReportPayAnomaly.Load(cmd.ExecuteReader());

				if(rdtReportPayAnomaly.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				}
				finally
				{
					// This runs on every path, so the connection is closed even when an exception
					// is thrown.
					cnn.Close();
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
		/// <summary>
		/// Loads every row the procedure returns; false means the table is still empty after
		/// loading.
		/// </summary>
		public bool SelectRows(ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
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
				strSQL = "spSelectAllReportPayAnomaly";

				cmd.CommandText = strSQL;

				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				rdtReportPayAnomaly.Load(cmd.ExecuteReader());

				if(rdtReportPayAnomaly.Rows.Count == 0)
				{
					blnSuccess = false;
				}
				}
				finally
				{
					cnn.Close();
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

		/// <summary>
		/// Deletes the row with key vintPK and returns false when the procedure reports 0 affected
		/// rows.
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

				strSQL = "spDelete1ReportPayAnomaly";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				objcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				objcmd.Connection = objcnn;
				objcnn.Open();
				try
				{
				// ExecuteNonQuery returns the affected-row count, or -1 when the procedure reports
				// no counts; only an exact 0 turns into false, so -1 is treated as success.
				intRC = objcmd.ExecuteNonQuery();

				if(intRC == 0)
				{
					blnSuccess = false;
				}
				}
				finally
				{
					objcnn.Close();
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
		/// <summary>
		/// Deletes all rows through one procedure call, using the same count rule as DeleteRow.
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

				strSQL = "spDeleteAllReportPayAnomaly";

				objcmd.CommandText = strSQL;

				objcmd.Connection = objcnn;
				objcnn.Open();
				try
				{
				intRC = objcmd.ExecuteNonQuery();

				if(intRC == 0)
				{
					blnSuccess = false;
				}
				}
				finally
				{
					objcnn.Close();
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

		/// <summary>
		/// Inserts the row and writes the new key into rintPKRowJustInserted. The procedure must
		/// return an int in the first column of the first result row: ExecuteScalar returns that
		/// value, and the cast throws when it is null or of another type, which the catch blocks
		/// rethrow.
		/// </summary>
		public bool InsertRow(  dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly,
			ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";
			clsDALReportPayAnomalyParameter clsSQLParameter = new clsDALReportPayAnomalyParameter();

			try 
			{
				//GET CONNECTION STRING
				clsConnection clsConn = new clsConnection();
				blnSuccess = clsConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection objcnn = new SqlConnection(strConnection);
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spInsertReportPayAnomaly";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd,
					vdrReportPayAnomaly, clsEnum.enmSQLOperation.Insert);

				objcmd.Connection = objcnn;
				objcnn.Open();
				try
				{
				// Unlike the update and delete methods, no row count is checked here; success
				// depends only on the scalar cast.
				rintPKRowJustInserted = (int)objcmd.ExecuteScalar();
				}
				finally
				{
					objcnn.Close();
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
		/// <summary>
		/// Same insert as above, but on the caller's connection and transaction: rcnn must already
		/// be open and rtrn must belong to it. This method neither opens, closes, commits nor rolls
		/// back, so the caller keeps ownership of both.
		/// </summary>
		public bool InsertRow(  dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly,
			ref int rintPKRowJustInserted,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strSQL = "";
			clsDALReportPayAnomalyParameter clsSQLParameter = new clsDALReportPayAnomalyParameter();

			try 
			{
				//SQL CONNECTION AND COMMAND OBJECTS
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spInsertReportPayAnomaly";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd,
					vdrReportPayAnomaly, clsEnum.enmSQLOperation.Insert);

				objcmd.Connection = rcnn;
				// A command on a connection with a pending local transaction must carry that
				// transaction, or SqlClient throws InvalidOperationException on execute.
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
		/// Sends the row with the Update operation to the parameter helper. Returns false when the
		/// procedure reports 0 affected rows; as with DeleteRow, a -1 count passes as success.
		/// </summary>
		public bool UpdateRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";
			int intRC = 0;
			clsDALReportPayAnomalyParameter clsSQLParameter = new clsDALReportPayAnomalyParameter();

			try 
			{
				//GET CONNECTION STRING
				clsConnection clsConn = new clsConnection();
				blnSuccess = clsConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection objcnn = new SqlConnection(strConnection);
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spUpdateReportPayAnomaly";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd, 
					vdrReportPayAnomaly, clsEnum.enmSQLOperation.Update);

				objcmd.Connection = objcnn;
				objcnn.Open();
				try
				{
				intRC = objcmd.ExecuteNonQuery();
				if(intRC == 0)
				{
					blnSuccess = false;
				}
				}
				finally
				{
					objcnn.Close();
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
		/// <summary>
		/// Transactional update that runs on the caller's open connection and transaction and
		/// leaves opening, closing, commit and rollback to the caller. A false result does not undo
		/// anything by itself; the caller decides whether to roll back.
		/// </summary>
		public bool UpdateRow(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strSQL = "";
			int intRC = 0;
			clsDALReportPayAnomalyParameter clsSQLParameter = new clsDALReportPayAnomalyParameter();

			try 
			{
				//SQL CONNECTION AND COMMAND OBJECTS
				SqlCommand objcmd = new SqlCommand();
				objcmd.CommandType = CommandType.StoredProcedure;

				strSQL = "spUpdateReportPayAnomaly";

				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETER
				clsSQLParameter.SetParameter(
					ref objcmd,
					vdrReportPayAnomaly, clsEnum.enmSQLOperation.Update);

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
