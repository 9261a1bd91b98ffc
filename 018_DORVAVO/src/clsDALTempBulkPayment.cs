/*
 * Reads, deletes, inserts and updates rows through named TempBulkPayment stored procedures,
 * filling or reading the typed dataset table tblTempBulkPayment. Each method without connection
 * arguments gets a connection string from clsConnection, opens its own SqlConnection, runs one
 * command and closes it. The InsertRow and UpdateRow overloads that take a connection and
 * transaction run on the caller's open connection instead. Row values become parameters through
 * clsDALTempBulkPaymentParameter, called with the Insert or Update operation. A bool result
 * reports whether anything was found or affected, while errors are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
	/// <summary>
	/// Holds no state; each method builds its own command and parameter builder, so one instance
	/// can be reused for any number of calls.
	/// </summary>
	public class clsDALTempBulkPayment
	{
		#region SelectRow
		/// <summary>
		/// Loads the row whose key is vintPK into rdtTempBulkPayment via spSelect1TempBulkPayment.
		/// The result starts as the connection-string lookup's result and becomes false if the
		/// table holds no rows afterward, so true needs both a successful lookup and at least one
		/// row.
		/// </summary>
		public bool SelectRow(System.Int32 vintPK, ref DORVAVO.Datasets.Standard.dstTempBulkPayment.tblTempBulkPaymentDataTable rdtTempBulkPayment)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			string vstrConnectionString = ""; 
			clsConnection oclsConnection = new clsConnection();
			try
			{
				vboolRetCode = oclsConnection.GetConnectionString(ref vstrConnectionString);
				System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(vstrConnectionString);
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spSelect1TempBulkPayment";
				vcmd.CommandText = vstrsql;
				vcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				vcmd.Connection = vcnn;
				vcnn.Open();
				// Load adds the reader's rows to whatever the table already holds, and the count
				// below is of the whole table, so rows present before the call also make the
				// result true.
				rdtTempBulkPayment.Load(vcmd.ExecuteReader());
				if (rdtTempBulkPayment.Rows.Count == 0)
				{
					vboolRetCode = false;
				}
				vcnn.Close();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		#endregion
		#region SelectRows
		/// <summary>
		/// Loads every row returned by spSelectAllTempBulkPayment into the caller's table. A failed
		/// connection-string lookup or a table left empty gives false; rows already in the table
		/// count toward the check, as in SelectRow.
		/// </summary>
		public bool SelectRows( ref DORVAVO.Datasets.Standard.dstTempBulkPayment.tblTempBulkPaymentDataTable rdtTempBulkPayment)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			string vstrConnectionString = ""; 
			clsConnection oclsConnection = new clsConnection();
			try
			{
				vboolRetCode = oclsConnection.GetConnectionString(ref vstrConnectionString);
				System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(vstrConnectionString);
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spSelectAllTempBulkPayment";
				vcmd.CommandText = vstrsql;
				vcmd.Connection = vcnn;
				vcnn.Open();
				rdtTempBulkPayment.Load(vcmd.ExecuteReader());
				if (rdtTempBulkPayment.Rows.Count == 0)
				{
					vboolRetCode = false;
				}
				vcnn.Close();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		#endregion
		#region DeleteRow
		/// <summary>
		/// Deletes the row with key vintPK through spDelete1TempBulkPayment. False means the lookup
		/// failed or no row was reported deleted, for example when the key does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			string vstrConnectionString = ""; 
			int vintRowsAffected = 0;
			clsConnection oclsConnection = new clsConnection();
			try
			{
				vboolRetCode = oclsConnection.GetConnectionString(ref vstrConnectionString);
				System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(vstrConnectionString);
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spDelete1TempBulkPayment";
				vcmd.CommandText = vstrsql;
				vcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				vcmd.Connection = vcnn;
				vcnn.Open();
				// ExecuteNonQuery returns the server's rows-affected count, or -1 when the
				// procedure suppresses counts. Since -1 is not 0, in that case the result stays
				// true even when nothing was deleted.
				vintRowsAffected = vcmd.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vboolRetCode = false;
				}
				vcnn.Close();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		#endregion
		#region DeleteRows
		/// <summary>
		/// Empties the table through spDeleteAllTempBulkPayment. On a table that is already empty
		/// the count is 0 and the result is false, so false here does not by itself mean an error.
		/// </summary>
		public bool DeleteRows()
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			string vstrConnectionString = ""; 
			int vintRowsAffected = 0;
			clsConnection oclsConnection = new clsConnection();
			try
			{
				vboolRetCode = oclsConnection.GetConnectionString(ref vstrConnectionString);
				System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(vstrConnectionString);
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spDeleteAllTempBulkPayment";
				vcmd.CommandText = vstrsql;
				vcmd.Connection = vcnn;
				vcnn.Open();
				vintRowsAffected = vcmd.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vboolRetCode = false;
				}
				vcnn.Close();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		#endregion
		#region InsertRow
		/// <summary>
		/// Inserts one row on its own connection and passes the new key back through
		/// rintPKRowJustInserted. The return value is just the connection-string lookup's result,
		/// because no row count is checked.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref Int32 rintPKRowJustInserted)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			string vstrConnectionString = ""; 
			clsDALTempBulkPaymentParameter oclsDALParameter = new clsDALTempBulkPaymentParameter();
			clsConnection oclsConnection = new clsConnection();
			try
			{
				vboolRetCode = oclsConnection.GetConnectionString(ref vstrConnectionString);
				System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(vstrConnectionString);
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spInsertTempBulkPayment";
				vcmd.CommandText = vstrsql;
				// Parameters are added before the command gets a connection; SetParameter only
				// fills the parameter collection, so it needs no open connection.
				oclsDALParameter.SetParameter(ref vcmd, vdrTempBulkPayment, DORVAVO.clsEnum.enmSQLOperation.Insert);
				vcmd.Connection = vcnn;
				vcnn.Open();
				// The procedure must return the new key as an int in the first column of the first
				// row. A null result or a different numeric type makes this cast throw, and
				// rintPKRowJustInserted is then left unchanged.
				rintPKRowJustInserted = (int) vcmd.ExecuteScalar();
				vcnn.Close();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		/// <summary>
		/// Same insert, run on the caller's connection inside the caller's transaction; the
		/// connection must already be open and the transaction must belong to it. Opening,
		/// committing, rolling back and closing stay with the caller, so a rollback also removes
		/// this row. The result is true unless an exception is thrown.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref System.Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			clsDALTempBulkPaymentParameter oclsDALParameter = new clsDALTempBulkPaymentParameter();
			try
			{
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spInsertTempBulkPayment";
				vcmd.CommandText = vstrsql;
				oclsDALParameter.SetParameter(ref vcmd, vdrTempBulkPayment, DORVAVO.clsEnum.enmSQLOperation.Insert);
				vcmd.Connection = rcnn;
				vcmd.Transaction = rtrn;
				rintPKRowJustInserted = (int) vcmd.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		#endregion
		#region UpdateRow
		/// <summary>
		/// Updates one row via spUpdateTempBulkPayment on its own connection, with parameters built
		/// for the Update operation. False means the connection-string lookup failed or no row
		/// matched.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			string vstrConnectionString = ""; 
			int vintRowsAffected = 0;
			clsDALTempBulkPaymentParameter oclsDALParameter = new clsDALTempBulkPaymentParameter();
			clsConnection oclsConnection = new clsConnection();
			try
			{
				vboolRetCode = oclsConnection.GetConnectionString(ref vstrConnectionString);
				System.Data.SqlClient.SqlConnection vcnn = new System.Data.SqlClient.SqlConnection(vstrConnectionString);
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spUpdateTempBulkPayment";
				vcmd.CommandText = vstrsql;
				oclsDALParameter.SetParameter(ref vcmd, vdrTempBulkPayment, DORVAVO.clsEnum.enmSQLOperation.Update);
				vcmd.Connection = vcnn;
				vcnn.Open();
				// Zero rows affected means no row matched; a -1 count from a procedure that
				// suppresses counts keeps the result true, as in DeleteRow.
				vintRowsAffected = vcmd.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vboolRetCode = false;
				}
				vcnn.Close();
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		/// <summary>
		/// Transactional update on the caller's open connection and transaction. The result starts
		/// true and becomes false only when no row is affected, since no connection-string lookup
		/// happens here. Committing or rolling back is left to the caller, including after an
		/// exception.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempBulkPayment.tblTempBulkPaymentRow vdrTempBulkPayment, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool vboolRetCode = true;
			string vstrsql = ""; 
			int vintRowsAffected = 0;
			clsDALTempBulkPaymentParameter oclsDALParameter = new clsDALTempBulkPaymentParameter();
			try
			{
				System.Data.SqlClient.SqlCommand vcmd = new System.Data.SqlClient.SqlCommand();
				vcmd.CommandType = System.Data.CommandType.StoredProcedure;
				vstrsql = "spUpdateTempBulkPayment";
				vcmd.CommandText = vstrsql;
				oclsDALParameter.SetParameter(ref vcmd, vdrTempBulkPayment, DORVAVO.clsEnum.enmSQLOperation.Update);
				vcmd.Connection = rcnn;
				vcmd.Transaction = rtrn;
				vintRowsAffected = vcmd.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vboolRetCode = false;
				}
			}
			catch (System.Data.SqlClient.SqlException oSQLExc)
			{
				vboolRetCode = false;
				throw oSQLExc;
			}
			catch (System.Exception oExc)
			{
				vboolRetCode = false;
				throw oExc;
			}
			return vboolRetCode;
		}
		#endregion
	}
}
