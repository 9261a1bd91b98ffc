using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{

	/// <summary>
	/// Data access for tblPayHoliday through stored procedures, following the same rules as the
	/// account-database class. Errors always surface as exceptions; false means an empty result,
	/// zero affected rows, or a false result from GetConnectionString.
	/// </summary>
	public class clsDALPayHoliday
	{

		/// <summary>
		/// Loads the holiday-pay rows for the employee whose key is vintFK. Returns false when the
		/// table is still empty afterwards.
		/// </summary>
		public bool SelectPayHolidayByFKEmployee(int vintFK, ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
		{

			// << generated code: method body (by action standard DAL method SelectPayHolidayByFKEmployee for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				// The brackets are SQL Server identifier quoting. The procedure name resolves the
				// same as without them.
				strPROC = "[spxSelectPayHolidayByFKEmployee]";
				objCommand.CommandText = strPROC;

				// The employee key is passed as @lngFK; the name must match the procedure's
				// parameter.
				objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				// Load appends to, or merges with, rows already present, and the emptiness check
				// counts those rows too.
				rdtPayHoliday.Load(objCommand.ExecuteReader());

				if ((rdtPayHoliday.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectPayHolidayByFKEmployee for table tblPayHoliday) >>

			return blnSuccess;

		}

		/// <summary>
		/// Fills rdtPayHoliday with the row whose key is vintPK. Returns false when nothing is in
		/// the table afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
		{

			// << generated code: method body (by action standard DAL method SelectRow for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				// Seeds the return value; a false connection-string result is returned even when
				// rows load.
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spSelect1PayHoliday";

				objCommand.CommandText = strPROC;

				objCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				rdtPayHoliday.Load(objCommand.ExecuteReader());

				if ((rdtPayHoliday.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectRow for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Loads all rows from spSelectAllPayHoliday. An empty table gives false rather than an
		/// exception.
		/// </summary>
		public bool SelectRows(ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
		{

			// << generated code: method body (by action standard DAL method SelectRows for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spSelectAllPayHoliday";

				objCommand.CommandText = strPROC;

				objCommand.Connection = objConnection;

				objConnection.Open();

				rdtPayHoliday.Load(objCommand.ExecuteReader());

				if ((rdtPayHoliday.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectRows for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Deletes one row by key. Returns false when the procedure reports zero affected rows, for
		/// example when the key does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{

			// << generated code: method body (by action standard DAL method DeleteRow for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spDelete1PayHoliday";

				objCommand.CommandText = strPROC;

				objCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				// A result of -1 from suppressed row counts is not 0, so the method then returns
				// true whether or not a row was removed.
				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method DeleteRow for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Removes every holiday-pay row. Running it on an already empty table returns false.
		/// </summary>
		public bool DeleteRows()
		{

			// << generated code: method body (by action standard DAL method DeleteRows for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spDeleteAllPayHoliday";

				objCommand.CommandText = strPROC;

				objCommand.Connection = objConnection;

				objConnection.Open();

				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method DeleteRows for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Inserts vdrPayHoliday on its own connection and returns the new key through
		/// rintPKRowJustInserted. The insert outcome is known only through the key or an exception.
		/// </summary>
		public bool InsertRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref int rintPKRowJustInserted)
		{

			// << generated code: method body (by action standard DAL method InsertRow for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			//initialization required
			clsDALPayHolidayParameter objParam = new clsDALPayHolidayParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spInsertPayHoliday";

				objCommand.CommandText = strPROC;

				// Insert mode selects the parameters spInsertPayHoliday expects, derived from the
				// row's columns.
				objParam.SetParameter(ref objCommand, vdrPayHoliday, clsEnum.enmSQLOperation.Insert);

				objCommand.Connection = objConnection;
				objConnection.Open();

				//The SQL is programmed to return the primary key added for the record at the end of the
				//the SP. This is captured by the ExecuteScalar method and assigned to rintPKRowJustInserted

				rintPKRowJustInserted = (int)objCommand.ExecuteScalar();

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method InsertRow for table tblPayHoliday) >>

			return blnSuccess;

		}

		/// <summary>
		/// Transactional insert. rcnn must be open and rtrn must be its active transaction. Commit,
		/// rollback and closing stay with the caller, and the new key is visible only inside rtrn
		/// until commit.
		/// </summary>
		public bool InsertRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			// << generated code: method body (by action standard DAL method InsertRow for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			//initialization required
			clsDALPayHolidayParameter objParam = new clsDALPayHolidayParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spInsertPayHoliday";

				objCommand.CommandText = strPROC;

				objParam.SetParameter(ref objCommand, vdrPayHoliday, clsEnum.enmSQLOperation.Insert);

				objCommand.Connection = rcnn;
				// Without this, SqlClient refuses to run the command on a connection that has a
				// pending local transaction.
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


			// << end of generated code: method body (by action standard DAL method InsertRow for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Updates the row identified by vdrPayHoliday on its own connection. Returns false when no
		/// row matched.
		/// </summary>
		public bool UpdateRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday)
		{

			// << generated code: method body (by action standard DAL method UpdateRow for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;
			//initialization required
			clsDALPayHolidayParameter objParam = new clsDALPayHolidayParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spUpdatePayHoliday";

				objCommand.CommandText = strPROC;

				// Update mode makes the helper supply the key parameter as well as the changed
				// columns.
				objParam.SetParameter(ref objCommand, vdrPayHoliday, clsEnum.enmSQLOperation.Update);

				objCommand.Connection = objConnection;

				objConnection.Open();

				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method UpdateRow for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Transactional update on the caller's open connection and transaction. A false return
		/// leaves rtrn untouched; the caller decides whether to roll back.
		/// </summary>
		public bool UpdateRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			// << generated code: method body (by action standard DAL method UpdateRow for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			int intRowsAffected = 0;
			//initialization required
			clsDALPayHolidayParameter objParam = new clsDALPayHolidayParameter();
			// Proc name (spName) is to be assigned within Try block
			try {
				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spUpdatePayHoliday";

				objCommand.CommandText = strPROC;

				objParam.SetParameter(ref objCommand, vdrPayHoliday, clsEnum.enmSQLOperation.Update);

				objCommand.Connection = rcnn;
				objCommand.Transaction = rtrn;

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


			// << end of generated code: method body (by action standard DAL method UpdateRow for table tblPayHoliday) >>

			return blnSuccess;

		}

		/// <summary>
		/// Loads the rows whose foreign key equals vintFK through spSelectByFKForPayHolidayByPay.
		/// Returns false when none are in the table afterwards.
		/// </summary>
		public bool SelectByFKPay(int vintFK, ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
		{

			// << generated code: method body (by action standard DAL method SelectByFK for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spSelectByFKForPayHolidayByPay";
				objCommand.CommandText = strPROC;

				objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				rdtPayHoliday.Load(objCommand.ExecuteReader());

				if ((rdtPayHoliday.Rows.Count == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method SelectByFK for table tblPayHoliday) >>

			return blnSuccess;

		}
		/// <summary>
		/// Deletes every row with foreign key vintFK. Returns false only when zero rows are
		/// reported.
		/// </summary>
		public bool DeleteByFKPay(int vintFK)
		{

			// << generated code: method body (by action standard DAL method DeleteByFK for table tblPayHoliday) >>
			bool blnSuccess = true;
			string strPROC = "";
			string strConn = "";
			clsConnection objConn = new clsConnection();
			int intRowsAffected = 0;

			// Proc name (spName) is to be assigned within Try block
			try {
				blnSuccess = objConn.GetConnectionString(ref strConn);

				SqlConnection objConnection = new SqlConnection(strConn);

				SqlCommand objCommand = new SqlCommand();
				objCommand.CommandType = CommandType.StoredProcedure;

				strPROC = "spDeleteByFKForPayHolidayByPay";
				objCommand.CommandText = strPROC;

				objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				objCommand.Connection = objConnection;

				objConnection.Open();

				// Any count above zero, or -1 from suppressed counts, returns true.
				intRowsAffected = Convert.ToInt32(objCommand.ExecuteNonQuery());

				if ((intRowsAffected == 0)) {
					blnSuccess = false;
				}

				objConnection.Close();

			} catch (SqlException SqlEx) {
				blnSuccess = false;
				throw SqlEx;
			} catch (System.Exception ex) {
				blnSuccess = false;
				throw ex;
			}


			// << end of generated code: method body (by action standard DAL method DeleteByFK for table tblPayHoliday) >>

			return blnSuccess;

		}

	}


}
