using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{

	/// <summary>
	/// Data access for tblAccountDB through stored procedures. Every method throws on any error, so
	/// a false return only ever means "no row found or affected" or a false result from
	/// GetConnectionString. Overloads taking a connection and transaction run inside the caller's
	/// unit of work; the others open their own connection.
	/// </summary>
	public class clsDALAccountDB
	{

		/// <summary>
		/// Fills rdtAccountDB with the row whose key is vintPK. Returns false when the table holds
		/// no rows after the load; an unknown key is not an error.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{

			// << generated code: method body (by action standard DAL method SelectRow for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				// The result is kept as the starting return value, so a false here comes back as
				// false even if the row is found.
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spSelect1AccountDB";

				objCommand.CommandText = strPROC;

				// The parameter name must match the procedure's declaration exactly; SqlClient
				// binds stored-procedure parameters by name.
				objCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				// DataTable.Load adds to rows already in the table, or merges them when the table
				// has a primary key. Pass an empty table if the count check below must reflect
				// only this query.
				rdtAccountDB.Load(objCommand.ExecuteReader());

				// Zero rows is reported as false, not as an exception, so callers must check the
				// return value.
				if ((rdtAccountDB.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				// Exceptions are rethrown unchanged, so setting blnSuccess here never reaches the
				// caller.
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectRow for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Loads every row returned by spSelectAllAccountDB. Returns false when the table is still
		/// empty afterwards.
		/// </summary>
		public bool SelectRows(ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{

			// << generated code: method body (by action standard DAL method SelectRows for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spSelectAllAccountDB";

				objCommand.CommandText = strPROC;

				objCommand.Connection = objConnection;

				objConnection.Open();

				// Rows already in rdtAccountDB count toward the emptiness check below.
				rdtAccountDB.Load(objCommand.ExecuteReader());

				if ((rdtAccountDB.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectRows for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Deletes the row with key vintPK. Returns false when the procedure reports zero affected
		/// rows.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{

			// << generated code: method body (by action standard DAL method DeleteRow for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spDelete1AccountDB";

				objCommand.CommandText = strPROC;

				objCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				// ExecuteNonQuery returns -1 when the procedure suppresses row counts, for example
				// with SET NOCOUNT ON. Only an exact 0 gives false, so -1 still returns true.
				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method DeleteRow for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Removes every row through spDeleteAllAccountDB. An already empty table gives zero
		/// affected rows, and so false.
		/// </summary>
		public bool DeleteRows()
		{

			// << generated code: method body (by action standard DAL method DeleteRows for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spDeleteAllAccountDB";

				objCommand.CommandText = strPROC;

				objCommand.Connection = objConnection;

				objConnection.Open();

				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method DeleteRows for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Inserts vdrAccountDB on its own connection and writes the new key to
		/// rintPKRowJustInserted. The return value comes from GetConnectionString; the insert
		/// result is not checked beyond the key read.
		/// </summary>
		public bool InsertRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted)
		{

			// << generated code: method body (by action standard DAL method InsertRow for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			//initialization required
			clsDALAccountDBParameter objParam = new clsDALAccountDBParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spInsertAccountDB";

				objCommand.CommandText = strPROC;

				// The helper adds the procedure's parameters from the row; Insert mode selects the
				// parameter set for spInsertAccountDB.
				objParam.SetParameter(ref objCommand, vdrAccountDB, clsEnum.enmSQLOperation.Insert);

				objCommand.Connection = objConnection;
				objConnection.Open();

				//The SQL is programmed to return the primary key added for the record at the end of the
				//the SP. This is captured by the ExecuteScalar method and assigned to rintPKRowJustInserted

				rintPKRowJustInserted = (int)objCommand.ExecuteScalar();

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method InsertRow for table tblAccountDB) >>

			return blnSuccess;

		}

		/// <summary>
		/// Same insert, but enlisted in the caller's transaction. rcnn must already be open and
		/// rtrn must belong to it. This method never opens, closes, commits or rolls back; the
		/// caller owns all of these.
		/// </summary>
		public bool InsertRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			// << generated code: method body (by action standard DAL method InsertRow for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			//initialization required
			clsDALAccountDBParameter objParam = new clsDALAccountDBParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spInsertAccountDB";

				objCommand.CommandText = strPROC;

				objParam.SetParameter(ref objCommand, vdrAccountDB, clsEnum.enmSQLOperation.Insert);

				objCommand.Connection = rcnn;
				// SqlClient rejects a command on a connection with a pending local transaction
				// unless the command's Transaction is set to it.
				objCommand.Transaction = rtrn;

				//The SQL is programmed to return the primary key added for the record at the end of the
				//the SP. This is captured by the ExecuteScalar method and assigned to rintPKRowJustInserted

				rintPKRowJustInserted = (int)objCommand.ExecuteScalar();


			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method InsertRow for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Updates the row identified inside vdrAccountDB on its own connection. Returns false when
		/// no row matched.
		/// </summary>
		public bool UpdateRow(dstAccountDB.tblAccountDBRow vdrAccountDB)
		{

			// << generated code: method body (by action standard DAL method UpdateRow for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;
			//initialization required
			clsDALAccountDBParameter objParam = new clsDALAccountDBParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spUpdateAccountDB";

				objCommand.CommandText = strPROC;

				// Update mode lets the helper include the key parameter that spUpdateAccountDB
				// needs.
				objParam.SetParameter(ref objCommand, vdrAccountDB, clsEnum.enmSQLOperation.Update);

				objCommand.Connection = objConnection;

				objConnection.Open();

				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method UpdateRow for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Transactional update. rcnn must be open with rtrn active on it. A false result does not
		/// roll back the transaction; the caller decides.
		/// </summary>
		public bool UpdateRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			// << generated code: method body (by action standard DAL method UpdateRow for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			int intRowsAffected = 0;
			//initialization required
			clsDALAccountDBParameter objParam = new clsDALAccountDBParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spUpdateAccountDB";

				objCommand.CommandText = strPROC;

				objParam.SetParameter(ref objCommand, vdrAccountDB, clsEnum.enmSQLOperation.Update);

				objCommand.Connection = rcnn;
				objCommand.Transaction = rtrn;

				// A count of 0 returns false, but the transaction stays open for the caller.
				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method UpdateRow for table tblAccountDB) >>

			return blnSuccess;

		}

		/// <summary>
		/// Loads the rows whose foreign key equals vintFK. Returns false when the table is empty
		/// afterwards, so "no children" and "unknown key" look the same.
		/// </summary>
		public bool SelectByFKAccount(int vintFK, ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{

			// << generated code: method body (by action standard DAL method SelectByFK for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spSelectByFKForAccountDBByAccount";
				objCommand.CommandText = strPROC;

				// This takes @lngFK, not @lngPK; the procedure filters on the foreign-key column.
				objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				rdtAccountDB.Load(objCommand.ExecuteReader());

				if ((rdtAccountDB.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectByFK for table tblAccountDB) >>

			return blnSuccess;

		}
		/// <summary>
		/// Deletes every row with foreign key vintFK. Returns false when none matched. Any number
		/// above zero counts as success.
		/// </summary>
		public bool DeleteByFKAccount(int vintFK)
		{

			// << generated code: method body (by action standard DAL method DeleteByFK for table tblAccountDB) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				using (SqlConnection objConnection = new SqlConnection(strConn)) {

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spDeleteByFKForAccountDBByAccount";
				objCommand.CommandText = strPROC;

				objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();
				}

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method DeleteByFK for table tblAccountDB) >>

			return blnSuccess;

		}

	}


}
