/*
 * Reads and writes rows of a temp-sync table, with each method running one SQL Server stored
 * procedure and returning a bool. Most methods get a connection string from clsConnection, open
 * their own connection, run the command and close it. The overloads that take a connection and
 * transaction instead run inside the caller's open transaction, so the caller opens, commits or
 * rolls back. Select methods fill a typed table passed by ref, while insert and update let
 * clsDALTempSyncParameter add parameters from a typed row. A false result means no rows came back
 * or none were affected, and every caught exception is rethrown to the caller.
 */
namespace DORVAVO
{
	using System;
	using System.Data;
	using DORVAVO.Datasets.Standard;

	public class clsDALTempSync
	{
		/// <summary>
		/// Deletes the rows matched by a long key and an entity name. It returns false when
		/// ExecuteNonQuery reports zero affected rows, for example when nothing matched. If the
		/// procedure sets NOCOUNT ON, ExecuteNonQuery returns -1, which this check treats as
		/// success.
		/// </summary>
		public bool DeleteRowByWPKAndEntity(long intWPK, string strEntityName)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			int intRecordsEffected = 0;
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spxDeleteTempSyncByWPKAndEntity";
				cmd.CommandText = strSQL;
				// The key goes as BigInt so the whole long range reaches the procedure, unlike the
				// Int keys used by SelectRow and DeleteRow.
				cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = intWPK;
				cmd.Parameters.Add("@strEntityName", SqlDbType.VarChar).Value = strEntityName;
				cmd.Connection = cnn;
				cnn.Open();
				intRecordsEffected = cmd.ExecuteNonQuery();
				if (intRecordsEffected == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Loads the rows for one company key and one operation code into dtTempSync, both sent as
		/// Int.
		/// </summary>
		public bool SelectRowsByOperationAndWFKCompany(int lngWFKCompany, int lngenmOperation, ref dstTempSync.tblTempSyncDataTable dtTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spxSelectTempSyncByOperationAndWFKCompany";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = lngWFKCompany;
				cmd.Parameters.Add("@lngenmOperation", SqlDbType.Int).Value = lngenmOperation;
				cmd.Connection = cnn;
				cnn.Open();
				// Load adds to whatever the table already holds, merging rows by primary key when
				// the table has one.
				dtTempSync.Load(cmd.ExecuteReader());
				// The count covers the whole table, not just this query. A table passed in with 3
				// rows gives true even when the procedure returns none.
				if (dtTempSync.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Loads the single row with the given int key into rdtTempSync. The result is false when
		/// the table ends up empty.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelect1TempSync";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();

				rdtTempSync.Load(cmd.ExecuteReader());
				if (rdtTempSync.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				DataRow[] errors = (rdtTempSync.GetErrors());
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Loads every row the procedure returns into rdtTempSync, with no parameters. An empty
		/// table gives false.
		/// </summary>
		public bool SelectRows(ref dstTempSync.tblTempSyncDataTable rdtTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectAllTempSync";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();

				rdtTempSync.Load(cmd.ExecuteReader());
				if (rdtTempSync.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				DataRow[] errors = (rdtTempSync.GetErrors());
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public bool DeleteRow(int vintPK)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			int intRecordsEffected = 0;
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDelete1TempSync";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();

				intRecordsEffected = cmd.ExecuteNonQuery();
				if (intRecordsEffected == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes every row through a parameterless procedure. On an already empty table the
		/// affected count is 0, so the result is false even though nothing failed.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			int intRecordsEffected = 0;
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDeleteAllTempSync";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();

				intRecordsEffected = cmd.ExecuteNonQuery();
				if (intRecordsEffected == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Inserts one row using its own connection and returns the new key through
		/// rintPKRowJustInserted. SetParameter with Insert turns the row's columns into command
		/// parameters before the connection opens.
		/// </summary>
		public bool InsertRow(dstTempSync.tblTempSyncRow vdrTempSync, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";

			clsDALTempSyncParameter objDALParameter = new clsDALTempSyncParameter();

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spInsertTempSync";
				cmd.CommandText = strSQL;

				objDALParameter.SetParameter(ref cmd, vdrTempSync, clsEnum.enmSQLOperation.Insert);

				cmd.Connection = cnn;
				cnn.Open();

				// ExecuteScalar returns the first column of the first row, and the unboxing cast
				// needs that value to be a boxed int. A null result or another type throws, for
				// example the decimal that SCOPE_IDENTITY yields unless the procedure casts it.
				// The method returns true whenever no exception occurs.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Runs the same insert inside the caller's transaction. It never opens or closes rcnn, so
		/// rcnn must already be open. rtrn must be the transaction begun on rcnn, or SqlCommand
		/// refuses to execute. Commit or rollback is left to the caller, so several calls can
		/// succeed or fail together.
		/// </summary>
		public bool InsertRow(dstTempSync.tblTempSyncRow vdrTempSync, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strSQL = "";

			clsDALTempSyncParameter objDALParameter = new clsDALTempSyncParameter();

			try
			{
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spInsertTempSync";
				cmd.CommandText = strSQL;
				objDALParameter.SetParameter(ref cmd, vdrTempSync, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;

				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Updates one row through spUpdateTempSync, with parameters built for the Update
		/// operation. It returns false when no row was affected, for example when the row's key
		/// matches nothing.
		/// </summary>
		public bool UpdateRow(dstTempSync.tblTempSyncRow vdrTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			clsDALTempSyncParameter objDALParameter = new clsDALTempSyncParameter();
			int intRecordsEffected = 0;
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spUpdateTempSync";
				cmd.CommandText = strSQL;

				objDALParameter.SetParameter(ref cmd, vdrTempSync, clsEnum.enmSQLOperation.Update);

				cmd.Connection = cnn;
				cnn.Open();
				intRecordsEffected = cmd.ExecuteNonQuery();
				if (intRecordsEffected == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Runs the update inside the caller's open connection and transaction, and does not open,
		/// close, commit or roll back. A zero affected count returns false but leaves the
		/// transaction active, so the caller decides whether to roll back.
		/// </summary>
		public bool UpdateRow(dstTempSync.tblTempSyncRow vdrTempSync, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			string strSQL = "";
			int intRecordsEffected = 0;
			clsDALTempSyncParameter objDALParameter = new clsDALTempSyncParameter();

			try
			{
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spUpdateTempSync";
				cmd.CommandText = strSQL;
				objDALParameter.SetParameter(ref cmd, vdrTempSync, clsEnum.enmSQLOperation.Update);

				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;

				intRecordsEffected = cmd.ExecuteNonQuery();
				if (intRecordsEffected == 0)
				{
					blnSuccess = false;
				}
			}
			catch (System.Data.SqlClient.SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}
		
		/// <summary>
		/// Loads the rows for one company key, sent as BigInt, into rdtTempSync. As with the other
		/// selects, the empty check counts every row in the table, including rows present before
		/// the call.
		/// </summary>
		public bool SelectByWFKCompany(long vlngWFK, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectByWFKForTempSyncByCompany";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
				cmd.Connection = cnn;
				cnn.Open();

				rdtTempSync.Load(cmd.ExecuteReader());
				if (rdtTempSync.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				DataRow[] errors = (rdtTempSync.GetErrors());
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public bool SelectByEnumOperation(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectByEnumForTempSyncByOperation";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmd.Connection = cnn;
				cnn.Open();

				rdtTempSync.Load(cmd.ExecuteReader());
				if (rdtTempSync.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				DataRow[] errors = (rdtTempSync.GetErrors());
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public bool SelectByEnumPortalRowStatus(int venm, ref dstTempSync.tblTempSyncDataTable rdtTempSync)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spSelectByEnumForTempSyncByPortalRowStatus";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmd.Connection = cnn;
				cnn.Open();

				rdtTempSync.Load(cmd.ExecuteReader());
				if (rdtTempSync.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				DataRow[] errors = (rdtTempSync.GetErrors());
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes all rows for one company key, sent as BigInt. The result is false when the
		/// company had no rows to delete.
		/// </summary>
		public bool DeleteByWFKCompany(long vlngWFK)
		{
			bool blnSuccess = true;
			string strSQL = "";
			string strConn = "";
			int intRecordsEffected = 0;
			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strSQL = "spDeleteByWFKForTempSyncByCompany";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
				cmd.Connection = cnn;
				cnn.Open();

				intRecordsEffected = cmd.ExecuteNonQuery();
				if (intRecordsEffected == 0)
				{
					blnSuccess = false;
				}

				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
	}
}
