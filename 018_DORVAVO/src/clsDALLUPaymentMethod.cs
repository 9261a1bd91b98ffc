/*
 * Reads and writes the payment method lookup table through stored procedures, one per operation,
 * filling typed dstLUPaymentMethod tables or reading typed rows. Each standalone method builds its
 * own connection from clsConnection's connection string, opens it just before executing and closes
 * it in a finally block, so no connection outlives the call. The Insert and Update overloads that
 * take a connection and transaction run on the caller's open connection inside the caller's
 * transaction, and leave open, commit, rollback and close to the caller. Write methods get their
 * parameters from clsDALLUPaymentMethodParameter. Errors reach the caller as rethrown exceptions,
 * so a false return means the call finished but the connection string lookup returned false or no
 * rows were found or changed.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;




namespace DORVAVO
{
	public class clsDALLUPaymentMethod
	{
#region Select methods
		/// <summary>
		/// Loads the row whose key is vintPK into rdtLUPaymentMethod and returns false when the
		/// table holds no rows afterwards. DataTable.Load adds to any rows the table already has,
		/// so the count check includes them: a table passed in with 2 rows still has 2 when the
		/// procedure finds nothing, and the method returns true.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection cls = new clsConnection();
				// blnRtn starts from the connection string lookup and is only ever set to false
				// afterwards, so a false from this call is returned even when the query succeeds
				// and loads rows.
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelect1LUPaymentMethod";
				cmd.CommandText = strSQL;
				// The key is sent as @lngPK, which is the name the procedure must declare, because
				// SqlClient binds stored-procedure parameters by name.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
				{
					blnRtn = false;
				}
				}
				finally
				{
				// The connection is closed on success and when an exception is thrown.
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				DataRow[] drwError = rdtLUPaymentMethod.GetErrors();
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

		/// <summary>
		/// Follows the same flow as SelectRow but sends no parameter and loads every row the
		/// procedure returns. An empty lookup table gives false, and the same caveat about rows
		/// already in rdtLUPaymentMethod applies.
		/// </summary>
		public bool SelectRows(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectAllLUPaymentMethod";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
				{
					blnRtn = false;
				}
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				DataRow[] drwError = rdtLUPaymentMethod.GetErrors();
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

#endregion //--- Select methods
#region Delete methods
		/// <summary>
		/// Deletes the row with key vintPK and returns false when the procedure reports no affected
		/// rows, for example when that key does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			int intNumRowsAffected = 0;
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDelete1LUPaymentMethod";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				// ExecuteNonQuery returns -1 when the procedure suppresses row counts, and -1 is
				// not 0, so in that case the method returns true whether or not a row was deleted.
				intNumRowsAffected = cmd.ExecuteNonQuery();
				if (intNumRowsAffected == 0)
				{
					//---nothing deleted
					blnRtn = false;
				}
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

		/// <summary>
		/// Runs the delete-all procedure with no parameters. An already empty table yields 0
		/// affected rows and therefore false, not an exception.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			int intNumRowsAffected = 0;
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteAllLUPaymentMethod";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				intNumRowsAffected = cmd.ExecuteNonQuery();
				if (intNumRowsAffected == 0)
				{
					//---nothing deleted
					blnRtn = false;
				}
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

#endregion //--- Delete methods
#region Insert methods
		/// <summary>
		/// Inserts vdrLUPaymentMethod on its own connection and passes the new key back through
		/// rintPKRowJustInserted. The return value only reflects the connection string lookup,
		/// since a failed insert throws.
		/// </summary>
		public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted)
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			clsDALLUPaymentMethodParameter clsParam = new clsDALLUPaymentMethodParameter();
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertLUPaymentMethod";
				cmd.CommandText = strSQL;
				clsParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				// The first column of the procedure's first row must come back boxed as an int. No
				// result row or a NULL makes the cast throw a NullReferenceException, and another
				// numeric type such as decimal throws an InvalidCastException; in both cases
				// rintPKRowJustInserted keeps the caller's value.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// This insert runs inside the caller's transaction. rcnn must already be open and rtrn
		/// must belong to it, because this overload neither opens nor closes the connection and
		/// never commits or rolls back. SqlClient rejects a command on a connection with a pending
		/// transaction unless its Transaction is set, so both assignments are needed.
		/// </summary>
		public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			string strSQL = "";
			clsDALLUPaymentMethodParameter clsParam = new clsDALLUPaymentMethodParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertLUPaymentMethod";
				cmd.CommandText = strSQL;
				clsParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

#endregion //--- Insert methods
#region Update methods
		/// <summary>
		/// Runs the update with the parameters the parameter class builds from vdrLUPaymentMethod
		/// for an Update operation, and returns false when the procedure reports that no row
		/// matched.
		/// </summary>
		public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod)
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			clsDALLUPaymentMethodParameter clsParam = new clsDALLUPaymentMethodParameter();
			int intNumRowsAffected = 0;
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateLUPaymentMethod";
				cmd.CommandText = strSQL;
				clsParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				intNumRowsAffected = cmd.ExecuteNonQuery();
				if (intNumRowsAffected == 0)
				{
					//---nothing updated
					blnRtn = false;
				}
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Performs the same update inside the caller's transaction, with the same ownership rules
		/// as the transactional InsertRow. A false return does not roll anything back, so the
		/// caller decides whether a zero-row update should abort the transaction.
		/// </summary>
		public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			string strSQL = "";
			clsDALLUPaymentMethodParameter clsParam = new clsDALLUPaymentMethodParameter();
			int intNumRowsAffected = 0;
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateLUPaymentMethod";
				cmd.CommandText = strSQL;
				clsParam.SetParameter(ref cmd, vdrLUPaymentMethod, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intNumRowsAffected = cmd.ExecuteNonQuery();
				if (intNumRowsAffected == 0)
				{
					//---nothing updated
					blnRtn = false;
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw;
			}
			return blnRtn;
		}

#endregion //--- Update methods
#region Select methods By methods
		public bool SelectByEnumlngenm(int venm, ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectByEnumForLUPaymentMethodBylngenm";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
				{
					blnRtn = false;
				}
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				DataRow[] drwError = rdtLUPaymentMethod.GetErrors();
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		///--- Returns: PK of LUPayment method based on input of PaymentMethod

		public bool SelectPKFromPaymentMethod(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod, string vstrPaymentMethod)
		{
			// Looks up rows by payment method text. Its argument order is the table first and the
			// string second, the reverse of the other select methods.
			bool blnRtn = true;
			string strSQL = "";
			string strConn = "";
			try
			{
				clsConnection cls = new clsConnection();
				blnRtn = cls.GetConnectionString(ref strConn);
				SqlConnection cnn = new SqlConnection(strConn);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				// The square brackets are T-SQL identifier quoting and are accepted as part of a
				// stored procedure name.
				strSQL = "[spxSelectLUPaymentMethodPKFromPaymentMethod]";
				cmd.CommandText = strSQL;
				// With no size given, SqlClient sizes the NVarChar from the value. A null string
				// leaves the parameter without a value, so the procedure's default is used rather
				// than SQL NULL.
				cmd.Parameters.Add("@strPaymentMethod", SqlDbType.NVarChar).Value = vstrPaymentMethod;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
				rdtLUPaymentMethod.Load(cmd.ExecuteReader());
				if (rdtLUPaymentMethod.Rows.Count == 0)
				{
					blnRtn = false;
				}
				}
				finally
				{
				cnn.Close();
				}
			}
			catch (SqlException SQLex)
			{
				blnRtn = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

#endregion //--- Select methods By methods
	}
}
