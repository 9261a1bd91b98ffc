/*
 * Adds two methods to clsDALReportPayAnomaly that read and delete the pay anomaly rows linked to
 * one user key, each through its own stored procedure and a fresh connection. Both wrap the
 * connection in a using block, so it is disposed when the block exits, including when an exception
 * is thrown.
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
		/// Loads the rows whose foreign key is vintFK into the caller's table. It returns false
		/// when the table is empty afterwards; because DataTable.Load merges, rows already in the
		/// table also count toward that check.
		/// </summary>
		public bool SelectByFKUser(  int vintFK,
			ref dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConnection = "";

			try 
			{
				//GET CONNECTION STRING
				clsConnection objConn = new clsConnection();
				// As in the other methods, a false from GetConnectionString stays in blnSuccess
				// and is returned even if rows load.
				blnSuccess = objConn.GetConnectionString(ref strConnection);

				//SQL CONNECTION AND COMMAND OBJECTS
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;

				//SP NAME
				strSQL = "spSelectByFKForReportPayAnomalyByUser";
				cmd.CommandText = strSQL;

				//STORED PROC PARAMETERS
				cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;
			
				using (cnn)
				{
				cnn.Open();
				rdtReportPayAnomaly.Load(cmd.ExecuteReader());

				if(rdtReportPayAnomaly.Rows.Count == 0)
				{
					blnSuccess = false;
				}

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
		/// Deletes every row linked to vintFK; false only when the procedure reports 0 affected
		/// rows, while -1 passes as success.
		/// </summary>
		public bool DeleteByFKUser(int vintFK)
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

				//SP NAME
				strSQL = "spDeleteByFKForReportPayAnomalyByUser";
				objcmd.CommandText = strSQL;

				//STORED PROC PARAMETERS
				objcmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				objcmd.Connection = objcnn;
				using (objcnn)
				{
				objcnn.Open();
				intRC = objcmd.ExecuteNonQuery();

				if(intRC == 0)
				{
					blnSuccess = false;
				}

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
	}
}
